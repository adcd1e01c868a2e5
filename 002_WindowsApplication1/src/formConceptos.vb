' Shows each item of the oConceptos collection in its own fixed group of controls, chosen by the
' item's id, and lets a permitted user save edits. On load the controls are filled, then the data
' panel and save button are locked, then unlocked only when the logged-in user's PermisoConceptos
' equals pABM. Clicking btnGrabar runs pGrabarConceptos and then refills every group from
' oConceptos. Each group has a label for the id, text boxes for Etiqueta, Codigo and Expo, and two
' value inputs for UL and TOL.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Partial Public Class formConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form without saving; edits not yet saved through btnGrabar are not written
    ''' anywhere by this handler.
    ''' </summary>
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filling comes before the permission steps, so the values are shown even when the user ends
    ''' up with a read-only form.
    ''' </summary>
    Private Sub formConceptos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pMostrarConceptos()
        ' Locking first makes read-only the default; any permission value other than pABM leaves
        ' the panel and button disabled.
        Call pInhabilitarControles()
        ' Must run after pInhabilitarControles, because it only ever sets Enabled to True and
        ' would be undone if the order were reversed.
        Call pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Disables the whole data panel, which disables every control group inside it, plus the save
    ''' button.
    ''' </summary>
    Private Sub pInhabilitarControles()
        panelDatos.Enabled = False
        btnGrabar.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-enables editing only on an exact match with pABM; there is no partial case, so any other
    ''' value keeps both controls as pInhabilitarControles left them.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoConceptos = pABM Then
            panelDatos.Enabled = True
            btnGrabar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnGrabar.Click, and that button is enabled only
    ''' for users with the pABM permission.
    ''' </summary>
    Private Sub tsbGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Call pGrabarConceptos()
        ' Refilling right after saving makes the controls show whatever oConceptos holds once
        ' pGrabarConceptos returns, not the text the user last typed.
        Call pMostrarConceptos()
    End Sub

    ''' <summary>
    ''' Public, so other code can also refresh the form from oConceptos; it only writes to controls
    ''' and never changes the collection.
    ''' </summary>
    Public Sub pMostrarConceptos()
        Dim i As Integer
        ' With an empty collection the range is 0 To -1, so the loop body never runs and every
        ' control keeps its earlier value.
        For i = 0 To oConceptos.Count - 1
            ' The id alone picks the group, so the order of items in the collection does not
            ' matter; if two items share an id, the later one overwrites the earlier one's group.
            Select Case (oConceptos.Item(i).id)
                ' Id 1 fills the Normales group; the id is also written into the group's label so
                ' the row it came from can be seen.
                Case 1
                    'DIURNAS
                    lblIDNormales.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNormales.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNormales.Text = oConceptos.Item(i).Codigo
                    iiULNormales.Value = oConceptos.Item(i).UL
                    iiTOLNormales.Value = oConceptos.Item(i).TOL
                    txtExpoNormales.Text = oConceptos.Item(i).Expo
                ' Ids 3, 4 and 5 fill the ExtrasId3, ExtrasId4 and ExtrasId5 groups, in that
                ' order.
                Case 3
                    lblIDExtrasId3.Text = (oConceptos.Item(i).id)
                    txtEtiquetaExtrasId3.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoExtrasId3.Text = oConceptos.Item(i).Codigo
                    iiULExtrasId3.Value = oConceptos.Item(i).UL
                    iiTOLExtrasId3.Value = oConceptos.Item(i).TOL
                    txtExpoExtrasId3.Text = oConceptos.Item(i).Expo
                Case 4
                    lblIDExtrasId4.Text = (oConceptos.Item(i).id)
                    txtEtiquetaExtrasId4.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoExtrasId4.Text = oConceptos.Item(i).Codigo
                    iiULExtrasId4.Value = oConceptos.Item(i).UL
                    iiTOLExtrasId4.Value = oConceptos.Item(i).TOL
                    txtExpoExtrasId4.Text = oConceptos.Item(i).Expo
                Case 5
                    lblIDExtrasId5.Text = (oConceptos.Item(i).id)
                    txtEtiquetaExtrasId5.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoExtrasId5.Text = oConceptos.Item(i).Codigo
                    iiULExtrasId5.Value = oConceptos.Item(i).UL
                    iiTOLExtrasId5.Value = oConceptos.Item(i).TOL
                    txtExpoExtrasId5.Text = oConceptos.Item(i).Expo

                ' Id 2 comes after 3 to 5 in this Select, but Case order has no effect, since each
                ' value matches at most one branch.
                Case 2
                    'NOCTURNAS
                    lblIDNocNormales.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNocNormales.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNocNormales.Text = oConceptos.Item(i).Codigo
                    iiULNocNormales.Value = oConceptos.Item(i).UL
                    iiTOLNocNormales.Value = oConceptos.Item(i).TOL
                    txtExpoNocNormales.Text = oConceptos.Item(i).Expo
                ' Ids 7, 8 and 9 feed the night versions of the ExtrasId3 to ExtrasId5 groups, one
                ' id per group.
                Case 7
                    lblIDNocExtrasId3.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNocExtrasId3.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNocExtrasId3.Text = oConceptos.Item(i).Codigo
                    iiULNocExtrasId3.Value = oConceptos.Item(i).UL
                    iiTOLNocExtrasId3.Value = oConceptos.Item(i).TOL
                    txtExpoNocExtrasId3.Text = oConceptos.Item(i).Expo
                Case 8
                    lblIDNocExtrasId4.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNocExtrasId4.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNocExtrasId4.Text = oConceptos.Item(i).Codigo
                    iiULNocExtrasId4.Value = oConceptos.Item(i).UL
                    iiTOLNocExtrasId4.Value = oConceptos.Item(i).TOL
                    txtExpoNocExtrasId4.Text = oConceptos.Item(i).Expo
                Case 9
                    lblIDNocExtrasId5.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNocExtrasId5.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNocExtrasId5.Text = oConceptos.Item(i).Codigo
                    iiULNocExtrasId5.Value = oConceptos.Item(i).UL
                    iiTOLNocExtrasId5.Value = oConceptos.Item(i).TOL
                    txtExpoNocExtrasId5.Text = oConceptos.Item(i).Expo
                ' Id 6 fills the ExtrasFeriado group, which sits between the day and night extras
                ' in id numbering.
                Case 6
                    'FERIADO
                    lblIDExtrasFeriado.Text = (oConceptos.Item(i).id)
                    txtEtiquetaExtrasFeriado.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoExtrasFeriado.Text = oConceptos.Item(i).Codigo
                    iiULExtrasFeriado.Value = oConceptos.Item(i).UL
                    iiTOLExtrasFeriado.Value = oConceptos.Item(i).TOL
                    txtExpoExtrasFeriado.Text = oConceptos.Item(i).Expo
                ' Ids 10 and 11 fill the Pausa and PausaExceso groups.
                Case 10
                    'PAUSA-TARDE
                    lblIDPausa.Text = (oConceptos.Item(i).id)
                    txtEtiquetaPausa.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoPausa.Text = oConceptos.Item(i).Codigo
                    iiULPausa.Value = oConceptos.Item(i).UL
                    iiTOLPausa.Value = oConceptos.Item(i).TOL
                    txtExpoPausa.Text = oConceptos.Item(i).Expo
                Case 11
                    'PAUSA EXCEDENTE
                    lblIDPausaExceso.Text = (oConceptos.Item(i).id)
                    txtEtiquetaPausaExceso.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoPausaExceso.Text = oConceptos.Item(i).Codigo
                    iiULPausaExceso.Value = oConceptos.Item(i).UL
                    iiTOLPausaExceso.Value = oConceptos.Item(i).TOL
                    txtExpoPausaExceso.Text = oConceptos.Item(i).Expo
                ' Ids 12 and 13 fill the Tarde and Anticipada groups, which have no explanatory
                ' comment of their own.
                Case 12
                    lblIDTarde.Text = (oConceptos.Item(i).id)
                    txtEtiquetaTarde.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoTarde.Text = oConceptos.Item(i).Codigo
                    iiULTarde.Value = oConceptos.Item(i).UL
                    iiTOLTarde.Value = oConceptos.Item(i).TOL
                    txtExpoTarde.Text = oConceptos.Item(i).Expo
                Case 13
                    lblIDAnticipada.Text = (oConceptos.Item(i).id)
                    txtEtiquetaAnticipada.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoAnticipada.Text = oConceptos.Item(i).Codigo
                    iiULAnticipada.Value = oConceptos.Item(i).UL
                    iiTOLAnticipada.Value = oConceptos.Item(i).TOL
                    txtExpoAnticipada.Text = oConceptos.Item(i).Expo
                ' Ids 14 to 17 fill the Ausencia, Posibles, Reales and DAusencia groups.
                Case 14
                    'PAUSA-AUSENCIA
                    lblIDAusencia.Text = (oConceptos.Item(i).id)
                    txtEtiquetaAusencia.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoAusencia.Text = oConceptos.Item(i).Codigo
                    iiULAusencia.Value = oConceptos.Item(i).UL
                    iiTOLAusencia.Value = oConceptos.Item(i).TOL
                    txtExpoAusencia.Text = oConceptos.Item(i).Expo
                Case 15
                    'POSIBLES
                    lblIDPosibles.Text = (oConceptos.Item(i).id)
                    txtEtiquetaPosibles.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoPosibles.Text = oConceptos.Item(i).Codigo
                    iiULPosibles.Value = oConceptos.Item(i).UL
                    iiTOLPosibles.Value = oConceptos.Item(i).TOL
                    txtExpoPosibles.Text = oConceptos.Item(i).Expo
                Case 16
                    'REALES
                    lblIDReales.Text = (oConceptos.Item(i).id)
                    txtEtiquetaReales.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoReales.Text = oConceptos.Item(i).Codigo
                    iiULReales.Value = oConceptos.Item(i).UL
                    iiTOLReales.Value = oConceptos.Item(i).TOL
                    txtExpoReales.Text = oConceptos.Item(i).Expo
                Case 17
                    'D AUSENCIA
                    lblIDDAusencia.Text = (oConceptos.Item(i).id)
                    txtEtiquetaDAusencia.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoDAusencia.Text = oConceptos.Item(i).Codigo
                    iiULDAusencia.Value = oConceptos.Item(i).UL
                    iiTOLDAusencia.Value = oConceptos.Item(i).TOL
                    txtExpoDAusencia.Text = oConceptos.Item(i).Expo
                ' Ids 18 and 19 fill the VTarde and VAnticipada groups, separate from the Tarde
                ' and Anticipada groups of ids 12 and 13.
                Case 18
                    'VERDADERA TARDE

                    lblIDVTarde.Text = (oConceptos.Item(i).id)
                    txtEtiquetaVTarde.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoVTarde.Text = oConceptos.Item(i).Codigo
                    iiULVTarde.Value = oConceptos.Item(i).UL
                    iiTOLVTarde.Value = oConceptos.Item(i).TOL
                    txtExpoVTarde.Text = oConceptos.Item(i).Expo
                Case 19
                    'VERDADERA ANTICIPADA
                    lblIDVAnticipada.Text = (oConceptos.Item(i).id)
                    txtEtiquetaVAnticipada.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoVAnticipada.Text = oConceptos.Item(i).Codigo
                    iiULVAnticipada.Value = oConceptos.Item(i).UL
                    iiTOLVAnticipada.Value = oConceptos.Item(i).TOL
                    txtExpoVAnticipada.Text = oConceptos.Item(i).Expo
                ' Id 20 fills DTrabajados, whose Expo box is named txtEXpoDTrabajados with that
                ' capitalisation.
                Case 20
                    'D TRABAJADOS
                    lblIDDTrabajados.Text = (oConceptos.Item(i).id)
                    txtEtiquetaDTrabajados.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoDTrabajados.Text = oConceptos.Item(i).Codigo
                    iiULDTrabajados.Value = oConceptos.Item(i).UL
                    iiTOLDTrabajados.Value = oConceptos.Item(i).TOL
                    txtEXpoDTrabajados.Text = oConceptos.Item(i).Expo

                ' No branch matches id 21 or any id above 25, so such items are passed over in
                ' silence and no control changes for them.
                Case 22
                    'D FERIADO
                    lblIDDFeriado.Text = (oConceptos.Item(i).id)
                    txtEtiquetaDFeriado.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoDFeriado.Text = oConceptos.Item(i).Codigo
                    iiULDFeriado.Value = oConceptos.Item(i).UL
                    iiTOLDFeriado.Value = oConceptos.Item(i).TOL
                    txtExpoDFeriado.Text = oConceptos.Item(i).Expo
                Case 23
                    'PREMIO
                    lblIDPremio.Text = (oConceptos.Item(i).id)
                    txtEtiquetaPremio.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoPremio.Text = oConceptos.Item(i).Codigo
                    iiULPremio.Value = oConceptos.Item(i).UL
                    iiTOLPremio.Value = oConceptos.Item(i).TOL
                    txtExpoPremio.Text = oConceptos.Item(i).Expo

                ' Id 24 fills the HsNocturnas group, whose controls follow a different naming
                ' pattern (iiTolHsNocturnas, txtExportacionHsNocturnas).
                Case 24
                    'HORAS NOCTURNAS
                    lblIDHsNocturnas.Text = (oConceptos.Item(i).id)
                    txtEtiquetaHsNocturnas.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoHsNocturnas.Text = oConceptos.Item(i).Codigo
                    iiULHsNocturnas.Value = oConceptos.Item(i).UL
                    iiTolHsNocturnas.Value = oConceptos.Item(i).TOL
                    txtExportacionHsNocturnas.Text = oConceptos.Item(i).Expo
                ' Id 25 is the last id handled and fills the NocExtFeriado group, which also uses
                ' the txtExportacion prefix for its Expo value.
                Case 25
                    'HORAS NOCT FERIADOS
                    lblIDNocExtFeriado.Text = (oConceptos.Item(i).id)
                    txtEtiquetaNocExtFeriado.Text = oConceptos.Item(i).Etiqueta
                    txtCodigoNocExtFeriado.Text = oConceptos.Item(i).Codigo
                    iiULNocExtFeriado.Value = oConceptos.Item(i).UL
                    iiTOLNocExtFeriado.Value = oConceptos.Item(i).TOL
                    txtExportacionNocExtFeriado.Text = oConceptos.Item(i).Expo
            End Select
        Next

    End Sub

End Class
