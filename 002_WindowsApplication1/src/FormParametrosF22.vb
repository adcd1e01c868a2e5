' Edits the settings of four concept records (IDs 1, 3, 4 and 6) held in the shared collection
' oConceptos, plus a file path held in oAsistenciaCFG.ArchivoSSJJ. On load it copies the in-memory
' values into the controls, locks editing, then unlocks it only for users whose
' PermisoAsistenciaCfg equals pABM. Saving copies the control values back into the collection and
' writes each concept and the file path through the shared connection oCNX. It then redisplays
' from memory. Database errors are reported in message boxes and do not stop the save.
Imports System.Data.OleDb
Public Class FormParametrosF22

    Private Sub FormParametrosF22_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pMostrarParametrosF22()
        ' Disabling first and then conditionally re-enabling makes the locked state the default,
        ' so users without the pABM permission can view the values but not change them.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub pInhabilitarControles()
        btnGrabar.Enabled = False
        panelParametros.Enabled = False
        panelConceptos.Enabled = False

    End Sub
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoAsistenciaCfg = pABM Then
            btnGrabar.Enabled = True
            panelParametros.Enabled = True
            panelConceptos.Enabled = True
        End If
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim fd As New OpenFileDialog
        fd.Filter = "Archivos de texto (*.txt)|*.txt| Archivos DAT (*.dat)|*.dat| Todos los archivos (*.*)|*.*"
        fd.FilterIndex = 1
        If fd.ShowDialog() = DialogResult.OK Then
            txtArchivoSSJJ.Text = fd.FileName
            ' The chosen path goes into oAsistenciaCFG immediately, before any save, and the save
            ' re-reads it from the text box anyway.
            oAsistenciaCFG.ArchivoSSJJ = fd.FileName
        End If

    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarParametrosF22()
        ' Redisplaying after the save shows the values as adjusted during saving, for example a UL
        ' entered as 0 reappears as 1.
        pMostrarParametrosF22()
    End Sub

    Private Sub pGrabarParametrosF22()
        Dim cm As New OleDbCommand
        Dim vindice As Integer

        ' Every concept in the collection is visited. Those with IDs other than 1, 3, 4 or 6 skip
        ' the Select but still get the UL adjustment and an update with their current in-memory
        ' values.
        For vindice = 0 To oConceptos.Count - 1
            Select Case oConceptos(vindice).ID
                Case 1
                    oConceptos(vindice).Etiqueta = txtEtiquetaNormales.Text
                    oConceptos(vindice).Codigo = txtCodigoNormales.Text
                    oConceptos(vindice).UL = iiULNormales.Value
                    oConceptos(vindice).TOL = iiTOLNormales.Value
                    oConceptos(vindice).Expo = txtExpoNormales.Text
                Case 3
                    oConceptos(vindice).Etiqueta = txtEtiquetaExtrasId3.Text
                    oConceptos(vindice).Codigo = txtCodigoExtrasId3.Text
                    oConceptos(vindice).UL = iiULExtrasId3.Value
                    oConceptos(vindice).TOL = iiTOLExtrasId3.Value
                    oConceptos(vindice).Expo = txtExpoExtrasId3.Text
                Case 4
                    oConceptos(vindice).Etiqueta = txtEtiquetaExtrasId4.Text
                    oConceptos(vindice).Codigo = txtCodigoExtrasId4.Text
                    oConceptos(vindice).UL = iiULExtrasId4.Value
                    oConceptos(vindice).TOL = iiTOLExtrasId4.Value
                    oConceptos(vindice).Expo = txtExpoExtrasId4.Text

                Case 6 ' Extras Feriado
                    oConceptos(vindice).Etiqueta = txtEtiquetaExtrasFeriado.Text
                    oConceptos(vindice).Codigo = txtCodigoExtrasFeriado.Text
                    oConceptos(vindice).UL = iiULExtrasFeriado.Value
                    oConceptos(vindice).TOL = iiTOLExtrasFeriado.Value
                    oConceptos(vindice).Expo = txtExpoExtrasFeriado.Text

            End Select

            ' A UL of zero or less is replaced by 1 before writing, so the stored UL is at least
            ' 1.
            If oConceptos(vindice).UL <= 0 Then
                oConceptos(vindice).UL = 1
            End If
            ' grabar en la base de datos
            cm.Connection = oCNX
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                ' OleDb binds the ? placeholders by position, not by name, so the three parameters
                ' below must stay in this order. TOL, UL and ID are concatenated directly into the
                ' SQL text.
                cm.CommandText = "update conceptos set con_etiqueta = ?, con_codigo = ?, con_exportacion = ?, con_tolerancia = " & oConceptos(vindice).TOL & ", con_ul = " & oConceptos(vindice).UL & " where idconcepto = " & oConceptos(vindice).ID
                cm.Parameters.Clear()
                ' If(value, String.Empty) turns a Nothing field into an empty string, so each
                ' placeholder always receives a value.
                cm.Parameters.AddWithValue("@etiqueta", If(oConceptos(vindice).Etiqueta, String.Empty))
                cm.Parameters.AddWithValue("@codigo", If(oConceptos(vindice).Codigo, String.Empty))
                cm.Parameters.AddWithValue("@exportacion", If(oConceptos(vindice).Expo, String.Empty))

                cm.ExecuteNonQuery()
            Catch ex As Exception
                ' After a failure for one concept, the error and then the failing SQL are shown,
                ' and the loop moves on to the next concept. Values already copied into memory
                ' stay changed.
                MessageBox.Show("Error grabando conceptos: " & ex.Message, "Rutina GrabarParametrosF22", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(cm.CommandText)

            End Try

        Next

        ' This update runs even if some concept updates failed. It has no WHERE clause, so it sets
        ' the path on every row of cfgasistencia.
        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            oAsistenciaCFG.ArchivoSSJJ = txtArchivoSSJJ.Text
            cm.CommandText = "update cfgasistencia set asis_archivo_ssjj = ?"
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@archivo", If(oAsistenciaCFG.ArchivoSSJJ, String.Empty))
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show("Error grabando archivo SSJJ: " & ex.Message, "Rutina pGrabarParametrosF22", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(cm.CommandText)

        End Try

    End Sub

    ''' <summary>
    ''' Reads only the in-memory objects and never queries the database. Controls for an ID absent
    ''' from the collection keep whatever they showed before.
    ''' </summary>
    Private Sub pMostrarParametrosF22()
        Dim vindice As Integer
        For vindice = 0 To oConceptos.Count - 1
            Select Case oConceptos(vindice).ID
                Case 1
                    ' The integer ID is converted implicitly to text for the label.
                    lblIDNormales.Text = oConceptos(vindice).ID
                    txtEtiquetaNormales.Text = oConceptos(vindice).Etiqueta
                    txtCodigoNormales.Text = oConceptos(vindice).Codigo
                    iiULNormales.Value = oConceptos(vindice).UL
                    iiTOLNormales.Value = oConceptos(vindice).TOL
                    txtExpoNormales.Text = oConceptos(vindice).Expo
                Case 3
                    lblIDExtrasId3.Text = oConceptos(vindice).ID
                    txtEtiquetaExtrasId3.Text = oConceptos(vindice).Etiqueta
                    txtCodigoExtrasId3.Text = oConceptos(vindice).Codigo
                    iiULExtrasId3.Value = oConceptos(vindice).UL
                    iiTOLExtrasId3.Value = oConceptos(vindice).TOL
                    txtExpoExtrasId3.Text = oConceptos(vindice).Expo

                Case 4
                    lblIDExtrasId4.Text = oConceptos(vindice).ID
                    txtEtiquetaExtrasId4.Text = oConceptos(vindice).Etiqueta
                    txtCodigoExtrasId4.Text = oConceptos(vindice).Codigo
                    iiULExtrasId4.Value = oConceptos(vindice).UL
                    iiTOLExtrasId4.Value = oConceptos(vindice).TOL
                    txtExpoExtrasId4.Text = oConceptos(vindice).Expo
                Case 6 ' Extras Feriado
                    lblIDExtrasFeriado.Text = oConceptos(vindice).ID
                    txtEtiquetaExtrasFeriado.Text = oConceptos(vindice).Etiqueta
                    txtCodigoExtrasFeriado.Text = oConceptos(vindice).Codigo
                    iiULExtrasFeriado.Value = oConceptos(vindice).UL
                    iiTOLExtrasFeriado.Value = oConceptos(vindice).TOL
                    txtExpoExtrasFeriado.Text = oConceptos(vindice).Expo

            End Select

        Next vindice
        ' The file path box is filled once, after all concepts have been copied.
        txtArchivoSSJJ.Text = oAsistenciaCFG.ArchivoSSJJ
    End Sub

    ''' <summary>
    ''' Closing does not save, so unsaved edits are lost, although a path chosen with the browse
    ''' button is already in oAsistenciaCFG.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
