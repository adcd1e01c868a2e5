' Pushes the values typed into this form back onto the shared oConceptos list and into the
' conceptos table, one concept at a time. For each concept it first records a text snapshot of the
' stored values. It then uses the concept's ID to pick the matching group of controls, marks the
' concept as changed when any of the five fields differs, and overwrites all five. Next it updates
' that concept's row through the shared oCNX connection and, only for changed concepts, writes an
' audit entry built from the before and after snapshots. After the loop it loads a combo on
' frmPrincipal from the same table.
Imports System.Data.OleDb

Partial Public Class formConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every concept in oConceptos, not only the changed ones; the Cambio flag decides only
    ''' whether an audit entry is written. Errors are reported per concept and the loop carries on,
    ''' so one failed row does not stop the rest.
    ''' </summary>
    Public Sub pGrabarConceptos()
        Dim i As Integer
        ' One command object is reused for every concept; its text and parameters are replaced on
        ' each pass.
        Dim ocmd As New OleDbCommand
        ' A single audit object serves all concepts, with only Antes and Despues rewritten on each
        ' pass, so each entry from one call is given the same user, function and operation.
        Dim oauditoria As New cAuditoria

        oauditoria.Usuario = oUsuarioLogueado.id
        ' Now is read once, before the loop, so every audit entry from one save uses this same
        ' time.
        oauditoria.Fecha = Now
        oauditoria.Funcion = "Conceptos"
        oauditoria.Operacion = "Edicion"
        ' Zero-based walk over the list. When the list is empty no row is updated and no audit is
        ' written, but the combo query after the loop still runs.
        For i = 0 To oConceptos.Count - 1
            ' Cleared first so the flag reflects only this save; a True left over from an earlier
            ' call would otherwise produce an audit entry for an untouched concept.
            oConceptos.Item(i).Cambio = False
            ' Must be built before the Select Case overwrites the fields, or it would show the new
            ' values. The id shown is the list position plus one, not the concept's ID property,
            ' so the two agree only when the list holds IDs 1, 2, 3 and so on in that order.
            oauditoria.Antes = "id: " & i + 1 & ", cod: " & oConceptos.Item(i).Codigo & ", etq: " & oConceptos.Item(i).Etiqueta & ", UL: " & oConceptos.Item(i).UL & ", Tol: " & oConceptos.Item(i).TOL & ", CodExpo: " & oConceptos.Item(i).Expo
            ' Reset on every pass so an unchanged concept never carries the previous concept's
            ' after-text.
            oauditoria.Despues = ""
            ' Each Case binds one concept ID to its own set of five controls. IDs not listed here,
            ' such as 21 or anything above 25, match no Case: their fields stay as they were and
            ' Cambio stays False, but the row is still written below.
            Select Case oConceptos.Item(i).ID
                Case 1
                    ' VB's Or evaluates all five comparisons. For example, a stored UL of 8
                    ' against a control value of 10 sets Cambio even if all texts match. String <>
                    ' in VB treats Nothing and an empty string as equal, so a Nothing label beside
                    ' an empty text box is not counted as a change.
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNormales.Text Or oConceptos.Item(i).Codigo <> txtCodigoNormales.Text Or oConceptos.Item(i).UL <> iiULNormales.Value Or oConceptos.Item(i).TOL <> iiTOLNormales.Value Or oConceptos.Item(i).Expo <> txtExpoNormales.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    ' Assigned whether or not anything differed, so after this block the five
                    ' fields match the controls, before the UL clamp below.
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNormales.Text
                    oConceptos.Item(i).Codigo = txtCodigoNormales.Text
                    oConceptos.Item(i).UL = iiULNormales.Value
                    oConceptos.Item(i).TOL = iiTOLNormales.Value
                    oConceptos.Item(i).Expo = txtExpoNormales.Text
                Case 3
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaExtrasId3.Text Or oConceptos.Item(i).Codigo <> txtCodigoExtrasId3.Text Or oConceptos.Item(i).UL <> iiULExtrasId3.Value Or oConceptos.Item(i).TOL <> iiTOLExtrasId3.Value Or oConceptos.Item(i).Expo <> txtExpoExtrasId3.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaExtrasId3.Text
                    oConceptos.Item(i).Codigo = txtCodigoExtrasId3.Text
                    oConceptos.Item(i).UL = iiULExtrasId3.Value
                    oConceptos.Item(i).TOL = iiTOLExtrasId3.Value
                    oConceptos.Item(i).Expo = txtExpoExtrasId3.Text
                Case 4
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaExtrasId4.Text Or oConceptos.Item(i).Codigo <> txtCodigoExtrasId4.Text Or oConceptos.Item(i).UL <> iiULExtrasId4.Value Or oConceptos.Item(i).TOL <> iiTOLExtrasId4.Value Or oConceptos.Item(i).Expo <> txtExpoExtrasId4.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaExtrasId4.Text
                    oConceptos.Item(i).Codigo = txtCodigoExtrasId4.Text
                    oConceptos.Item(i).UL = iiULExtrasId4.Value
                    oConceptos.Item(i).TOL = iiTOLExtrasId4.Value
                    oConceptos.Item(i).Expo = txtExpoExtrasId4.Text
                Case 5
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaExtrasId5.Text Or oConceptos.Item(i).Codigo <> txtCodigoExtrasId5.Text Or oConceptos.Item(i).UL <> iiULExtrasId5.Value Or oConceptos.Item(i).TOL <> iiTOLExtrasId5.Value Or oConceptos.Item(i).Expo <> txtExpoExtrasId5.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaExtrasId5.Text
                    oConceptos.Item(i).Codigo = txtCodigoExtrasId5.Text
                    oConceptos.Item(i).UL = iiULExtrasId5.Value
                    oConceptos.Item(i).TOL = iiTOLExtrasId5.Value
                    oConceptos.Item(i).Expo = txtExpoExtrasId5.Text
                ' Case order does not matter because each ID appears in only one Case. ID 2 uses
                ' the Noc-prefixed controls even though it is listed after 5.
                Case 2
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNocNormales.Text Or oConceptos.Item(i).Codigo <> txtCodigoNocNormales.Text Or oConceptos.Item(i).UL <> iiULNocNormales.Value Or oConceptos.Item(i).TOL <> iiTOLNocNormales.Value Or oConceptos.Item(i).Expo <> txtExpoNocNormales.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNocNormales.Text
                    oConceptos.Item(i).Codigo = txtCodigoNocNormales.Text
                    oConceptos.Item(i).UL = iiULNocNormales.Value
                    oConceptos.Item(i).TOL = iiTOLNocNormales.Value
                    oConceptos.Item(i).Expo = txtExpoNocNormales.Text
                Case 7
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNocExtrasId3.Text Or oConceptos.Item(i).Codigo <> txtCodigoNocExtrasId3.Text Or oConceptos.Item(i).UL <> iiULNocExtrasId3.Value Or oConceptos.Item(i).TOL <> iiTOLNocExtrasId3.Value Or oConceptos.Item(i).Expo <> txtExpoNocExtrasId3.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNocExtrasId3.Text
                    oConceptos.Item(i).Codigo = txtCodigoNocExtrasId3.Text
                    oConceptos.Item(i).UL = iiULNocExtrasId3.Value
                    oConceptos.Item(i).TOL = iiTOLNocExtrasId3.Value
                    oConceptos.Item(i).Expo = txtExpoNocExtrasId3.Text
                Case 8
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNocExtrasId4.Text Or oConceptos.Item(i).Codigo <> txtCodigoNocExtrasId4.Text Or oConceptos.Item(i).UL <> iiULNocExtrasId4.Value Or oConceptos.Item(i).TOL <> iiTOLNocExtrasId4.Value Or oConceptos.Item(i).Expo <> txtExpoNocExtrasId4.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNocExtrasId4.Text
                    oConceptos.Item(i).Codigo = txtCodigoNocExtrasId4.Text
                    oConceptos.Item(i).UL = iiULNocExtrasId4.Value
                    oConceptos.Item(i).TOL = iiTOLNocExtrasId4.Value
                    oConceptos.Item(i).Expo = txtExpoNocExtrasId4.Text
                Case 9
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNocExtrasId5.Text Or oConceptos.Item(i).Codigo <> txtCodigoNocExtrasId5.Text Or oConceptos.Item(i).UL <> iiULNocExtrasId5.Value Or oConceptos.Item(i).TOL <> iiTOLNocExtrasId5.Value Or oConceptos.Item(i).Expo <> txtExpoNocExtrasId5.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNocExtrasId5.Text
                    oConceptos.Item(i).Codigo = txtCodigoNocExtrasId5.Text
                    oConceptos.Item(i).UL = iiULNocExtrasId5.Value
                    oConceptos.Item(i).TOL = iiTOLNocExtrasId5.Value
                    oConceptos.Item(i).Expo = txtExpoNocExtrasId5.Text
                ' ID 6 reads its own ExtrasFeriado controls, separate from the normal and Noc
                ' groups above.
                Case 6
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaExtrasFeriado.Text Or oConceptos.Item(i).Codigo <> txtCodigoExtrasFeriado.Text Or oConceptos.Item(i).UL <> iiULExtrasFeriado.Value Or oConceptos.Item(i).TOL <> iiTOLExtrasFeriado.Value Or oConceptos.Item(i).Expo <> txtExpoExtrasFeriado.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaExtrasFeriado.Text
                    oConceptos.Item(i).Codigo = txtCodigoExtrasFeriado.Text
                    oConceptos.Item(i).UL = iiULExtrasFeriado.Value
                    oConceptos.Item(i).TOL = iiTOLExtrasFeriado.Value
                    oConceptos.Item(i).Expo = txtExpoExtrasFeriado.Text
                Case 10
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaPausa.Text Or oConceptos.Item(i).Codigo <> txtCodigoPausa.Text Or oConceptos.Item(i).UL <> iiULPausa.Value Or oConceptos.Item(i).TOL <> iiTOLPausa.Value Or oConceptos.Item(i).Expo <> txtExpoPausa.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaPausa.Text
                    oConceptos.Item(i).Codigo = txtCodigoPausa.Text
                    oConceptos.Item(i).UL = iiULPausa.Value
                    oConceptos.Item(i).TOL = iiTOLPausa.Value
                    oConceptos.Item(i).Expo = txtExpoPausa.Text
                Case 11
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaPausaExceso.Text Or oConceptos.Item(i).Codigo <> txtCodigoPausaExceso.Text Or oConceptos.Item(i).UL <> iiULPausaExceso.Value Or oConceptos.Item(i).TOL <> iiTOLPausaExceso.Value Or oConceptos.Item(i).Expo <> txtExpoPausaExceso.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaPausaExceso.Text
                    oConceptos.Item(i).Codigo = txtCodigoPausaExceso.Text
                    oConceptos.Item(i).UL = iiULPausaExceso.Value
                    oConceptos.Item(i).TOL = iiTOLPausaExceso.Value
                    oConceptos.Item(i).Expo = txtExpoPausaExceso.Text
                Case 12
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaTarde.Text Or oConceptos.Item(i).Codigo <> txtCodigoTarde.Text Or oConceptos.Item(i).UL <> iiULTarde.Value Or oConceptos.Item(i).TOL <> iiTOLTarde.Value Or oConceptos.Item(i).Expo <> txtExpoTarde.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaTarde.Text
                    oConceptos.Item(i).Codigo = txtCodigoTarde.Text
                    oConceptos.Item(i).UL = iiULTarde.Value
                    oConceptos.Item(i).TOL = iiTOLTarde.Value
                    oConceptos.Item(i).Expo = txtExpoTarde.Text
                Case 13
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaAnticipada.Text Or oConceptos.Item(i).Codigo <> txtCodigoAnticipada.Text Or oConceptos.Item(i).UL <> iiULAnticipada.Value Or oConceptos.Item(i).TOL <> iiTOLAnticipada.Value Or oConceptos.Item(i).Expo <> txtExpoAnticipada.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaAnticipada.Text
                    oConceptos.Item(i).Codigo = txtCodigoAnticipada.Text
                    oConceptos.Item(i).UL = iiULAnticipada.Value
                    oConceptos.Item(i).TOL = iiTOLAnticipada.Value
                    oConceptos.Item(i).Expo = txtExpoAnticipada.Text
                Case 14
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaAusencia.Text Or oConceptos.Item(i).Codigo <> txtCodigoAusencia.Text Or oConceptos.Item(i).UL <> iiULAusencia.Value Or oConceptos.Item(i).TOL <> iiTOLAusencia.Value Or oConceptos.Item(i).Expo <> txtExpoAusencia.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaAusencia.Text
                    oConceptos.Item(i).Codigo = txtCodigoAusencia.Text
                    oConceptos.Item(i).UL = iiULAusencia.Value
                    oConceptos.Item(i).TOL = iiTOLAusencia.Value
                    oConceptos.Item(i).Expo = txtExpoAusencia.Text
                Case 15
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaPosibles.Text Or oConceptos.Item(i).Codigo <> txtCodigoPosibles.Text Or oConceptos.Item(i).UL <> iiULPosibles.Value Or oConceptos.Item(i).TOL <> iiTOLPosibles.Value Or oConceptos.Item(i).Expo <> txtExpoPosibles.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaPosibles.Text
                    oConceptos.Item(i).Codigo = txtCodigoPosibles.Text
                    oConceptos.Item(i).UL = iiULPosibles.Value
                    oConceptos.Item(i).TOL = iiTOLPosibles.Value
                    oConceptos.Item(i).Expo = txtExpoPosibles.Text
                Case 16
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaReales.Text Or oConceptos.Item(i).Codigo <> txtCodigoReales.Text Or oConceptos.Item(i).UL <> iiULReales.Value Or oConceptos.Item(i).TOL <> iiTOLReales.Value Or oConceptos.Item(i).Expo <> txtExpoReales.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaReales.Text
                    oConceptos.Item(i).Codigo = txtCodigoReales.Text
                    oConceptos.Item(i).UL = iiULReales.Value
                    oConceptos.Item(i).TOL = iiTOLReales.Value
                    oConceptos.Item(i).Expo = txtExpoReales.Text
                Case 17
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaDAusencia.Text Or oConceptos.Item(i).Codigo <> txtCodigoDAusencia.Text Or oConceptos.Item(i).UL <> iiULDAusencia.Value Or oConceptos.Item(i).TOL <> iiTOLDAusencia.Value Or oConceptos.Item(i).Expo <> txtExpoDAusencia.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaDAusencia.Text
                    oConceptos.Item(i).Codigo = txtCodigoDAusencia.Text
                    oConceptos.Item(i).UL = iiULDAusencia.Value
                    oConceptos.Item(i).TOL = iiTOLDAusencia.Value
                    oConceptos.Item(i).Expo = txtExpoDAusencia.Text
                Case 18
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaVTarde.Text Or oConceptos.Item(i).Codigo <> txtCodigoVTarde.Text Or oConceptos.Item(i).UL <> iiULVTarde.Value Or oConceptos.Item(i).TOL <> iiTOLVTarde.Value Or oConceptos.Item(i).Expo <> txtExpoVTarde.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaVTarde.Text
                    oConceptos.Item(i).Codigo = txtCodigoVTarde.Text
                    oConceptos.Item(i).UL = iiULVTarde.Value
                    oConceptos.Item(i).TOL = iiTOLVTarde.Value
                    oConceptos.Item(i).Expo = txtExpoVTarde.Text
                Case 19
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaVAnticipada.Text Or oConceptos.Item(i).Codigo <> txtCodigoVAnticipada.Text Or oConceptos.Item(i).UL <> iiULVAnticipada.Value Or oConceptos.Item(i).TOL <> iiTOLVAnticipada.Value Or oConceptos.Item(i).Expo <> txtExpoVAnticipada.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaVAnticipada.Text
                    oConceptos.Item(i).Codigo = txtCodigoVAnticipada.Text
                    oConceptos.Item(i).UL = iiULVAnticipada.Value
                    oConceptos.Item(i).TOL = iiTOLVAnticipada.Value
                    oConceptos.Item(i).Expo = txtExpoVAnticipada.Text
                Case 20
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaDTrabajados.Text Or oConceptos.Item(i).Codigo <> txtCodigoDTrabajados.Text Or oConceptos.Item(i).UL <> iiULDTrabajados.Value Or oConceptos.Item(i).TOL <> iiTOLDTrabajados.Value Or oConceptos.Item(i).Expo <> txtEXpoDTrabajados.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaDTrabajados.Text
                    oConceptos.Item(i).Codigo = txtCodigoDTrabajados.Text
                    oConceptos.Item(i).UL = iiULDTrabajados.Value
                    oConceptos.Item(i).TOL = iiTOLDTrabajados.Value
                    oConceptos.Item(i).Expo = txtEXpoDTrabajados.Text
                Case 22
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaDFeriado.Text Or oConceptos.Item(i).Codigo <> txtCodigoDFeriado.Text Or oConceptos.Item(i).UL <> iiULDFeriado.Value Or oConceptos.Item(i).TOL <> iiTOLDFeriado.Value Or oConceptos.Item(i).Expo <> txtExpoDFeriado.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaDFeriado.Text
                    oConceptos.Item(i).Codigo = txtCodigoDFeriado.Text
                    oConceptos.Item(i).UL = iiULDFeriado.Value
                    oConceptos.Item(i).TOL = iiTOLDFeriado.Value
                    oConceptos.Item(i).Expo = txtExpoDFeriado.Text
                Case 23
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaPremio.Text Or oConceptos.Item(i).Codigo <> txtCodigoPremio.Text Or oConceptos.Item(i).UL <> iiULPremio.Value Or oConceptos.Item(i).TOL <> iiTOLPremio.Value Or oConceptos.Item(i).Expo <> txtExpoPremio.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaPremio.Text
                    oConceptos.Item(i).Codigo = txtCodigoPremio.Text
                    oConceptos.Item(i).UL = iiULPremio.Value
                    oConceptos.Item(i).TOL = iiTOLPremio.Value
                    oConceptos.Item(i).Expo = txtExpoPremio.Text
                Case 24
                    ' For ID 24 the export text box is named txtExportacionHsNocturnas rather than
                    ' following the txtExpo pattern, so a search on that prefix will miss this
                    ' group.
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaHsNocturnas.Text Or oConceptos.Item(i).Codigo <> txtCodigoHsNocturnas.Text Or oConceptos.Item(i).UL <> iiULHsNocturnas.Value Or oConceptos.Item(i).TOL <> iiTolHsNocturnas.Value Or oConceptos.Item(i).Expo <> txtExportacionHsNocturnas.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaHsNocturnas.Text
                    oConceptos.Item(i).Codigo = txtCodigoHsNocturnas.Text
                    oConceptos.Item(i).UL = iiULHsNocturnas.Value
                    oConceptos.Item(i).TOL = iiTolHsNocturnas.Value
                    oConceptos.Item(i).Expo = txtExportacionHsNocturnas.Text
                Case 25
                    ' ID 25 also uses a txtExportacion-named text box for its export code.
                    If oConceptos.Item(i).Etiqueta <> txtEtiquetaNocExtFeriado.Text Or oConceptos.Item(i).Codigo <> txtCodigoNocExtFeriado.Text Or oConceptos.Item(i).UL <> iiULNocExtFeriado.Value Or oConceptos.Item(i).TOL <> iiTOLNocExtFeriado.Value Or oConceptos.Item(i).Expo <> txtExportacionNocExtFeriado.Text Then
                        oConceptos.Item(i).Cambio = True
                    End If
                    oConceptos.Item(i).Etiqueta = txtEtiquetaNocExtFeriado.Text
                    oConceptos.Item(i).Codigo = txtCodigoNocExtFeriado.Text
                    oConceptos.Item(i).UL = iiULNocExtFeriado.Value
                    oConceptos.Item(i).TOL = iiTOLNocExtFeriado.Value
                    oConceptos.Item(i).Expo = txtExportacionNocExtFeriado.Text

            End Select

            ' Applied after the change check, so it never sets Cambio by itself. For example, a
            ' stored UL of 0 and a control value of 0 compare equal, so Cambio stays False, yet UL
            ' becomes 1 and is written to the table with no audit entry. A control value of -3
            ' against a stored 1 counts as a change, but the saved value is 1 again.
            If oConceptos.Item(i).UL <= 0 Then oConceptos.Item(i).UL = 1

            ' Unchanged concepts keep the empty Despues set above; they are never audited, so the
            ' empty value is not used for them.
            If oConceptos.Item(i).Cambio = True Then
                ' Built after the clamp, so it shows the UL value actually saved.
                oauditoria.Despues = "id: " & i + 1 & ", cod: " & oConceptos.Item(i).Codigo & ", etq: " & oConceptos.Item(i).Etiqueta & ", UL: " & oConceptos.Item(i).UL & ", Tol: " & oConceptos.Item(i).TOL & ", CodExpo: " & oConceptos.Item(i).Expo
            End If

            Try
                ' The connection is shared and opened on demand; it is left open when the method
                ' ends.
                ocmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                ' Tolerance, UL and ID are concatenated into the SQL as text, while the three
                ' string fields go through placeholders. OleDb binds ? placeholders by position,
                ' not by name, so the parameters below must be added in the order etiqueta,
                ' codigo, exportacion.
                ocmd.CommandText = "update conceptos set con_etiqueta = ?, con_codigo = ?, con_exportacion = ?, con_tolerancia = " & oConceptos.Item(i).TOL & ", con_ul = " & oConceptos.Item(i).UL & " where idconcepto = " & oConceptos.Item(i).ID
                ' Required because the command is reused; without it the second concept would
                ' carry six parameters for three placeholders.
                ocmd.Parameters.Clear()
                ' If(x, "") swaps a Nothing field for an empty string, so the provider receives a
                ' value rather than a null reference.
                ocmd.Parameters.AddWithValue("@etiqueta", If(oConceptos.Item(i).Etiqueta, ""))
                ocmd.Parameters.AddWithValue("@codigo", If(oConceptos.Item(i).Codigo, ""))
                ocmd.Parameters.AddWithValue("@exportacion", If(oConceptos.Item(i).Expo, ""))
                ' The affected-row count is not checked, so an ID with no matching row passes
                ' without any message.
                ocmd.ExecuteNonQuery()
                ' Sits after ExecuteNonQuery inside the Try, so an audit entry is written only
                ' when the update did not throw.
                If oConceptos.Item(i).Cambio = True Then
                    fGrabarAuditoria(oauditoria, oCNX, "pGrabarConceptos")
                End If
            Catch ex As Exception
                ' Reports the error and then the failing command text, then moves on to the next
                ' concept. The in-memory object already holds the new values even though its row
                ' was not saved.
                MessageBox.Show("Error: " & ex.Message, "Rutina de grabacion de conceptos", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(ocmd.CommandText)
            End Try
        Next
        ' Runs once after the loop, so its query sees the labels just written. It lists only
        ' concepts with con_seleccionable = 'S', sorted by label, for
        ' frmPrincipal.cbSabadoInglesConcepto.
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_seleccionable = 'S' order by con_etiqueta", frmPrincipal.cbSabadoInglesConcepto, oCNX)

    End Sub

End Class
