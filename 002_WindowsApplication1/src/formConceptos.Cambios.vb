' Sets the Cambio member of oConceptos(0) to True whenever any edit control handled here raises
' TextChanged (the txt-prefixed controls) or ValueChanged (the ii-prefixed controls). The controls
' come in families per group, such as txtEtiqueta, txtCodigo, iiUL, iiTOL and txtExpo for a group
' like Normales. Every handler writes the same object, oConceptos(0), whatever its group. Nothing
' in this partial class sets Cambio back, so after any edit a reader of the flag sees True but
' cannot tell which control or group changed. oConceptos(0) must already exist before any of these
' controls raises its event, because every handler dereferences it without a check.
Partial Public Class formConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the only HsNocturnas handler at the top of the file. iiTolHsNocturnas,
    ''' iiULHsNocturnas and txtCodigoHsNocturnas come further down, and txtExportacionHsNocturnas is
    ''' last. All of them set the same flag, so where they sit in the file has no effect on
    ''' behaviour.
    ''' </summary>
    Private Sub txtEtiquetaHsNocturnas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtiquetaHsNocturnas.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the Normales handlers for txtEtiqueta, txtCodigo, iiUL, iiTOL and txtExpo. Each
    ''' flags oConceptos(0) rather than an element chosen per group, so once the flag is set, a
    ''' Normales change looks the same as a change in any other group.
    ''' </summary>
    Private Sub txtEtiquetaNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' TextChanged is raised whenever the Text property takes a new value, whether typed or
    ''' assigned from code. Loading values into this box therefore also sets the flag, and code that
    ''' expects Cambio to stay False after loading must reset it afterwards.
    ''' </summary>
    Private Sub txtCodigoNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The ii-prefixed controls report through ValueChanged rather than TextChanged. Both event
    ''' kinds end in the same assignment, so changing a field's control kind only means changing the
    ''' event named in its Handles clause.
    ''' </summary>
    Private Sub iiULNormales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNormales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' Assigning True is idempotent. Repeated events from one edit, such as a value stepped several
    ''' times, leave the flag unchanged. No handler here sets it back to False, so reverting a field
    ''' to its earlier value still leaves Cambio True.
    ''' </summary>
    Private Sub iiTOLNormales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNormales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' Handles binds this method to the WithEvents field txtExpoNormales when the code compiles.
    ''' Renaming that control without updating this clause breaks the build. Removing the clause
    ''' silently stops edits in that box from setting the flag.
    ''' </summary>
    Private Sub txtExpoNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The ExtrasId3 group follows the same five-field pattern as Normales. Its handlers still
    ''' write oConceptos(0), so the Id3 suffix in the control names has no bearing on which object
    ''' is flagged.
    ''' </summary>
    Private Sub txtEtiquetaExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULExtrasId3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULExtrasId3.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiTOLExtrasId3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLExtrasId3.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' Only the txtEtiqueta handler of ExtrasId4 appears here. Its iiTOL, iiUL and txtCodigo
    ''' handlers follow the ExtrasId5 group, and txtExpoExtrasId4 sits among the grouped Expo
    ''' handlers. File order does not matter, because each method is bound by its own Handles
    ''' clause.
    ''' </summary>
    Private Sub txtEtiquetaExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The ExtrasFeriado group is listed in the order TOL, UL, Codigo, Etiqueta, and its txtExpo
    ''' handler appears later. User input decides the order in which these events fire, not the
    ''' order of declarations here.
    ''' </summary>
    Private Sub iiTOLExtrasFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLExtrasFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULExtrasFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULExtrasFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoExtrasFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoExtrasFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaExtrasFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaExtrasFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the txtExpo handlers for the Posibles, Ausencia, Anticipada, Tarde, PausaExceso
    ''' and Pausa groups. They sit apart from the other handlers of each group but behave
    ''' identically, setting the single shared flag.
    ''' </summary>
    Private Sub txtExpoPosibles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoPosibles.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoPausaExceso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoPausaExceso.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoPausa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoPausa.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the txtExpo handlers for NocExtrasId5, NocExtrasId4, NocExtrasId3, NocNormales,
    ''' ExtrasId5 and ExtrasId4. None of them inspects sender, so they could be merged into one
    ''' method with several events in its Handles clause without changing behaviour.
    ''' </summary>
    Private Sub txtExpoNocExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoNocExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoNocExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoNocExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoNocExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoNocExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoNocNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoNocNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Posibles group uses the field order TOL, UL, Codigo, Etiqueta, as do most of the groups
    ''' that follow. A txt box raises TextChanged on each edit, so the first keystroke already sets
    ''' the flag.
    ''' </summary>
    Private Sub iiTOLPosibles_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLPosibles.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULPosibles_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULPosibles.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoPosibles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPosibles.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaPosibles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaPosibles.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Ausencia group. The change is recorded as one assignment on one shared object, with no
    ''' per-field record. Logic that needs to know which Ausencia field changed has to compare the
    ''' values itself.
    ''' </summary>
    Private Sub iiTOLAusencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLAusencia.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULAusencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULAusencia.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Anticipada group. VAnticipada, further down, has its own separate controls and handlers
    ''' but writes the same oConceptos(0) flag.
    ''' </summary>
    Private Sub iiTOLAnticipada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLAnticipada.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULAnticipada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULAnticipada.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Tarde group. VTarde, later in the file, relates to it the way VAnticipada relates to
    ''' Anticipada: separate controls, one shared flag.
    ''' </summary>
    Private Sub iiTOLTarde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLTarde.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULTarde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULTarde.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The PausaExceso group. If one of these controls raises its event before oConceptos(0)
    ''' exists, for example when a value is set on the control before oConceptos is filled, the
    ''' assignment fails. The collection must be populated before any such event can fire.
    ''' </summary>
    Private Sub iiTOLPausaExceso_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLPausaExceso.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULPausaExceso_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULPausaExceso.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoPausaExceso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPausaExceso.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaPausaExceso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaPausaExceso.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Pausa group has its own set of controls, separate from PausaExceso, but both raise the
    ''' same flag.
    ''' </summary>
    Private Sub iiTOLPausa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLPausa.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULPausa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULPausa.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoPausa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPausa.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaPausa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaPausa.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The NocExtrasId5 group uses the field order TOL, UL, Codigo, Etiqueta. Its txtExpo handler
    ''' appears earlier, with the other grouped Expo handlers.
    ''' </summary>
    Private Sub iiTOLNocExtrasId5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNocExtrasId5.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULNocExtrasId5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNocExtrasId5.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoNocExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNocExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaNocExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNocExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The NocExtrasId4 group works exactly like the groups around it. Adding a field to this group
    ''' means declaring the control and adding one more handler of this shape, or appending its
    ''' event to an existing Handles clause.
    ''' </summary>
    Private Sub iiTOLNocExtrasId4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNocExtrasId4.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULNocExtrasId4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNocExtrasId4.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoNocExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNocExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaNocExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNocExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The NocExtrasId3 group. The handlers ignore sender and e, so nothing here depends on the new
    ''' value or whether it is valid. An empty or malformed entry sets the flag just as a valid one
    ''' does.
    ''' </summary>
    Private Sub iiTOLNocExtrasId3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNocExtrasId3.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULNocExtrasId3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNocExtrasId3.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoNocExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNocExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaNocExtrasId3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNocExtrasId3.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The NocNormales group mirrors Normales by name, but both groups' handlers target
    ''' oConceptos(0) rather than separate objects.
    ''' </summary>
    Private Sub iiTOLNocNormales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNocNormales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULNocNormales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNocNormales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoNocNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNocNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaNocNormales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNocNormales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The ExtrasId5 group, with fields in TOL, UL, Codigo, Etiqueta order. Its txtExpo handler is
    ''' among the grouped Expo handlers above.
    ''' </summary>
    Private Sub iiTOLExtrasId5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLExtrasId5.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULExtrasId5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULExtrasId5.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaExtrasId5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaExtrasId5.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the remaining ExtrasId4 handlers (TOL, UL, Codigo). Together with
    ''' txtEtiquetaExtrasId4 and txtExpoExtrasId4 earlier in the file, they cover the same five
    ''' fields as Normales.
    ''' </summary>
    Private Sub iiTOLExtrasId4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLExtrasId4.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULExtrasId4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULExtrasId4.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoExtrasId4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoExtrasId4.TextChanged
        oConceptos(0).Cambio = True
    End Sub


    ''' <summary>
    ''' This is the txtExpo handler of ExtrasFeriado, placed apart from the rest of that group and
    ''' with the same effect.
    ''' </summary>
    Private Sub txtExpoExtrasFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoExtrasFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' txtEtiquetaReales is the first Reales handler. The others, including txtExpoReales, follow
    ''' later in the file.
    ''' </summary>
    Private Sub txtEtiquetaReales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaReales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The HsNocturnas TOL control is named iiTolHsNocturnas, cased differently from the iiTOL
    ''' controls elsewhere. Visual Basic names are case-insensitive, so the Handles clause binds
    ''' either way, but a case-sensitive text search for iiTOL will miss it.
    ''' </summary>
    Private Sub iiTolHsNocturnas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTolHsNocturnas.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULHsNocturnas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULHsNocturnas.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoHsNocturnas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoHsNocturnas.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The NocExtFeriado group names its export box txtExportacionNocExtFeriado rather than using
    ''' the txtExpo prefix, as does txtExportacionHsNocturnas. A search on txtExpo alone misses
    ''' both.
    ''' </summary>
    Private Sub txtExportacionNocExtFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExportacionNocExtFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiTOLNocExtFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLNocExtFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULNocExtFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULNocExtFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoNocExtFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoNocExtFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaNocExtFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaNocExtFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the txtExpo handlers for Premio, DFeriado, DTrabajados, VAnticipada, VTarde,
    ''' DAusencia and Reales, placed ahead of those groups' other fields. txtEXpoDTrabajados is
    ''' cased unusually but binds normally, because Visual Basic ignores case.
    ''' </summary>
    Private Sub txtExpoPremio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoPremio.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoDFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoDFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEXpoDTrabajados_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEXpoDTrabajados.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoVAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoVAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoVTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoVTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoDAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoDAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtExpoReales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpoReales.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The Premio group. Its handlers raise the same flag as every other control, so anything
    ''' reading Cambio treats a Premio edit no differently from any other edit on the form.
    ''' </summary>
    Private Sub iiTOLPremio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLPremio.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULPremio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULPremio.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoPremio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPremio.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaPremio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaPremio.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The DFeriado group has controls distinct from ExtrasFeriado and NocExtFeriado but the same
    ''' target flag.
    ''' </summary>
    Private Sub iiTOLDFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLDFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULDFeriado_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULDFeriado.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoDFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaDFeriado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaDFeriado.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The DTrabajados group. The handler for its Expo box is the oddly cased txtEXpoDTrabajados
    ''' above.
    ''' </summary>
    Private Sub iiTOLDTrabajados_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLDTrabajados.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULDTrabajados_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULDTrabajados.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoDTrabajados_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDTrabajados.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaDTrabajados_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaDTrabajados.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The VAnticipada group has controls separate from Anticipada but the same flag.
    ''' </summary>
    Private Sub iiTOLVAnticipada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLVAnticipada.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULVAnticipada_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULVAnticipada.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoVAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoVAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaVAnticipada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaVAnticipada.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' The VTarde group has controls separate from Tarde but the same flag.
    ''' </summary>
    Private Sub iiTOLVTarde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLVTarde.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULVTarde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULVTarde.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoVTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoVTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaVTarde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaVTarde.TextChanged
        oConceptos(0).Cambio = True
    End Sub


    ''' <summary>
    ''' The DAusencia group has controls separate from Ausencia but the same flag.
    ''' </summary>
    Private Sub iiTOLDAusencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLDAusencia.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULDAusencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULDAusencia.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoDAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtEtiquetaDAusencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtiquetaDAusencia.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    ''' <summary>
    ''' These are the Reales handlers for TOL, UL and Codigo. Its Etiqueta and Expo handlers appear
    ''' earlier.
    ''' </summary>
    Private Sub iiTOLReales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiTOLReales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub iiULReales_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iiULReales.ValueChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub txtCodigoReales_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoReales.TextChanged
        oConceptos(0).Cambio = True
    End Sub
    ''' <summary>
    ''' This last HsNocturnas handler, for the txtExportacion-named box, completes that group's five
    ''' fields (Etiqueta, Tol, UL, Codigo, Exportacion). Each field is wired separately, but all of
    ''' them set the same flag.
    ''' </summary>
    Private Sub txtExportacionHsNocturnas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExportacionHsNocturnas.TextChanged
        oConceptos(0).Cambio = True
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub


End Class
