' Fills the person form's controls from the shared oPersona object, and can reset them to
' defaults. pMostrarPersona copies fields only when IDPersona is zero or more. Along the way it
' turns stored date strings into date controls and marks past expiries red. It also resolves the
' grouping, schedule, category and profile ids into descriptions through fBuscarDescripcion on
' oCNX, picks a photo, loads the attendance clock list and builds a summary of fingerprint and
' face templates. pLimpiarControles returns the same controls to blank or default values, and the
' new-person menu item hands off to pNuevaPersona.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports r4nd_class.zkemkeeper
Imports zkemkeeper

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expiry colors go back to black first, so red from the previously shown person does not carry
    ''' over. The two panels are hidden on every call.
    ''' </summary>
    Sub pMostrarPersona()
        dtiVencimiento1.ForeColor = Color.Black
        dtiVencimiento2.ForeColor = Color.Black
        txtVencimiento1.ForeColor = Color.Black
        txtVencimiento2.ForeColor = Color.Black
        panelAdicionales.Visible = False
        panelRelojesAsistencia.Visible = False
        ' A negative IDPersona leaves every data control as it was; only colors and panels are
        ' reset.
        If oPersona.IDPersona >= 0 Then
            txtIDPersona.Text = oPersona.IDPersona
            tsLblPanelDatos.Text = "Id. Persona: " & oPersona.IDPersona
            txtLegajo.Text = oPersona.Legajo
            txtApellido.Text = oPersona.Apellido
            txtNombre.Text = oPersona.Nombre
            txtNombreCorto.Text = oPersona.NombreCorto
            ' A zero or negative enroll id is shown as an empty box rather than a number.
            If oPersona.IDEnroll <= 0 Then
                txtIDEnroll.Text = ""
            Else
                txtIDEnroll.Text = oPersona.IDEnroll
            End If
            txtTarjeta.Text = oPersona.Tarjeta
            ' Characters 7-8, 5-6 and 1-4 are taken as day, month and year to give day/month/year
            ' text. An empty FechaAlta makes Mid return empty pieces, so the box shows just "//".
            txtFechaAlta.Text = Mid(oPersona.FechaAlta, 7, 2) & "/" & Mid(oPersona.FechaAlta, 5, 2) & "/" & Mid(oPersona.FechaAlta, 1, 4)
            ' The first date that fails in fFechaStrDate skips every later date step in this block
            ' and shows one message. The fields after the Try still load.
            Try
                If oPersona.FechaAlta <> "" Then
                    dtiFechaAlta.Value = fFechaStrDate(oPersona.FechaAlta, 0)
                Else
                    dtiFechaAlta.Text = ""
                End If
                If oPersona.FechaBaja <> "" Then
                    dtiFechaBaja.Value = fFechaStrDate(oPersona.FechaBaja, 0)
                Else
                    dtiFechaBaja.Text = ""
                End If
                'Vencimientos
                If oPersona.VencimientoTarjeta <> "" Then
                    ' The expiry goes through Text, not Value. Characters 9-10 and 11-12 of the
                    ' same string become the hour and minute box; a string shorter than 12
                    ' characters gives partial or empty time text.
                    dtiVencimiento1.Text = fFechaStrDate(oPersona.VencimientoTarjeta, 0)
                    txtVencimiento1.Text = Mid(oPersona.VencimientoTarjeta, 9, 2) & ":" & Mid(oPersona.VencimientoTarjeta, 11, 2)
                Else
                    dtiVencimiento1.Text = ""
                    txtVencimiento1.Text = "__:__"
                End If
                ' VB's And does not short-circuit, so Value is read even when Text is empty. The
                ' check against Now includes the time of day, so an expiry earlier today already
                ' turns red.
                If dtiVencimiento1.Text <> "" And dtiVencimiento1.Value < Now Then
                    dtiVencimiento1.ForeColor = Color.Red
                    txtVencimiento1.ForeColor = Color.Red
                End If
                If oPersona.VencimientoVarios <> "" Then
                    dtiVencimiento2.Text = fFechaStrDate(oPersona.VencimientoVarios, 0)
                    txtVencimiento2.Text = Mid(oPersona.VencimientoVarios, 9, 2) & ":" & Mid(oPersona.VencimientoVarios, 11, 2)
                Else
                    dtiVencimiento2.Text = ""
                    txtVencimiento2.Text = "__:__"
                End If
                If dtiVencimiento2.Text <> "" And dtiVencimiento2.Value < Now Then
                    dtiVencimiento2.ForeColor = Color.Red
                    txtVencimiento2.ForeColor = Color.Red
                End If
                If oPersona.FechaNacimiento <> "" Then
                    dtiFechaNacimiento.Text = fFechaStrDate(oPersona.FechaNacimiento, 0)
                Else
                    dtiFechaNacimiento.Text = ""
                End If
            Catch ex As Exception
                MessageBox.Show("Se detectaron problemas con alguna fecha. Verifique Fecha alta, baja, nacimiento o vencimientos.", "Control de datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Only an exact "S" checks the box; any other value, including empty or lowercase,
            ' unchecks it.
            If oPersona.Extras = "S" Then
                chkExtras.Checked = True
            Else
                chkExtras.Checked = False
            End If
            If oPersona.SabadoIngles = "S" Then
                chkSabadoIngles.Checked = True
            Else
                chkSabadoIngles.Checked = False
            End If
            If oPersona.PrimeraUltima = "S" Then
                chkPrimeraUltima.Checked = True
            Else
                chkPrimeraUltima.Checked = False
            End If
            ' Only InvalidCastException is caught here, and it just clears the rotation start. If
            ' a lookup throws it, the lookups after it are skipped. Other exceptions reach the
            ' caller.
            Try
                ' Each numeric id is appended to the query text, and whatever fBuscarDescripcion
                ' returns becomes the combo's text.
                cbAgrupacion1.Text = fBuscarDescripcion("select agrup1_descripcion as descripcion from agrupacion1 where idagrupacion1 = " & oPersona.Agrupacion1, oCNX)
                cbAgrupacion2.Text = fBuscarDescripcion("select agrup2_descripcion as descripcion from agrupacion2 where idagrupacion2 = " & oPersona.Agrupacion2, oCNX)
                cbAgrupacion3.Text = fBuscarDescripcion("select agrup3_descripcion as descripcion from agrupacion3 where idagrupacion3 = " & oPersona.Agrupacion3, oCNX)
                cbHorario.Text = fBuscarDescripcion("select hor_descripcion as descripcion from horarios where idhorario = " & oPersona.Horario, oCNX)
                cbCategoria.Text = fBuscarDescripcion("select cat_descripcion as descripcion from categorias where idcategoria = " & oPersona.Categoria, oCNX)
                If oPersona.InicioRotacion <> "" Then
                    dtiInicioRotacion.Value = fFechaStrDate(oPersona.InicioRotacion, 0)
                Else
                    dtiInicioRotacion.Text = ""
                End If

            Catch ex As InvalidCastException
                dtiInicioRotacion.Text = ""
            End Try
            ' The profile lookup sits outside both Try blocks, so its errors are not handled in
            ' this method.
            cbPerfilesAccesos.Text = fBuscarDescripcion("select per_descripcion as descripcion from accesosperfiles where idperfil = " & oPersona.idPerfil, oCNX)
            cbTipoPersona.Text = fTipoMsgPersona(oPersona.TipoPersona)
            cbTipoEnroll.Text = fTipoMsgEnroll(oPersona.PrivilegioReloj)
            txtDireccion.Text = oPersona.Direccion
            txtTelefono.Text = oPersona.telefono
            txtHorasFijas.Text = fHoraIntStr(oPersona.HorasFijas)
            txtClave.Text = oPersona.ClaveReloj
            txtMail.Text = oPersona.Mail
            txtCUIL.Text = oPersona.cuil
            ' The photo file is named after IDPersona with a .jpg extension inside dirFotos. If
            ' that file is missing, silueta.gif from the application folder is shown instead.
            Dim dirFotos As String = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar
            If My.Computer.FileSystem.FileExists(dirFotos & oPersona.IDPersona & ".jpg") Then
                pbCamara.ImageLocation = dirFotos & oPersona.IDPersona & ".jpg"
            Else
                pbCamara.ImageLocation = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "silueta.gif"
            End If
            'panel de relojes de asistencia
            pCargarRegistradoresAsistencia(oPersona.IDPersona, lvRelojesAsistencia)
            ' The label is built in a fixed order, ZK then FC then FPVL. For example, 2 ZK and 1
            ' FPVL give "Huellas ZK: 2, FPVL: 1". If a collection is Nothing, reading Count
            ' throws, the empty Catch swallows it, and the text built so far stays.
            Try
                'Huellas y rostros
                lblHuellas.Text = ""
                If oPersona.Huellas.Count > 0 Then
                    lblHuellas.Text = "Huellas ZK: " & oPersona.Huellas.Count
                End If
                If oPersona.huellasFC.Count > 0 Then
                    If lblHuellas.Text.Length > 0 Then
                        lblHuellas.Text &= ", FC: " & oPersona.huellasFC.Count
                    Else
                        lblHuellas.Text = "Huellas FC: " & oPersona.huellasFC.Count
                    End If
                End If
                If oPersona.huellasFPVL.Count > 0 Then
                    If lblHuellas.Text.Length > 0 Then
                        lblHuellas.Text &= ", FPVL: " & oPersona.huellasFPVL.Count
                    Else
                        lblHuellas.Text = "Huellas FPVL: " & oPersona.huellasFPVL.Count
                    End If
                End If
            Catch ex As Exception

            End Try
            ' The face suffix is added after this, even to the no-templates text. For example, ZK
            ' and FC face lengths above zero give ". Rostro ZK FC" at the end of whatever is
            ' already shown.
            If lblHuellas.Text.Length = 0 Then
                lblHuellas.Text = "Sin huellas, ni rostros"
            End If
            If oPersona.iFaceLen > 0 Or oPersona.iFaceLenFC > 0 Or oPersona.iFaceLenVL > 0 Then
                lblHuellas.Text &= ". Rostro "
            End If
            If oPersona.iFaceLen > 0 Then
                lblHuellas.Text &= "ZK"
            End If
            If oPersona.iFaceLenFC > 0 Then
                lblHuellas.Text &= " FC"
            End If
            If oPersona.iFaceLenVL > 0 Then
                lblHuellas.Text &= " VL"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets ids, card and password to "0", the combos to "Elija", the rotation start to now and the
    ''' enrollment type to "Fichador". The checkboxes, photo, clock list and panels are not touched.
    ''' </summary>
    Sub pLimpiarControles()
        tsLblPanelDatos.Text = "Datos de la persona"
        txtIDPersona.Text = ""
        txtLegajo.Text = ""
        txtApellido.Text = ""
        txtNombre.Text = ""
        txtNombreCorto.Text = ""
        txtIDEnroll.Text = "0"
        txtTarjeta.Text = "0"
        txtFechaAlta.Text = ""
        txtClave.Text = "0"
        cbAgrupacion1.Text = "Elija"
        cbAgrupacion2.Text = "Elija"
        cbAgrupacion3.Text = "Elija"
        cbHorario.Text = "Elija"
        cbCategoria.Text = "Elija"
        dtiFechaAlta.Text = ""
        dtiFechaBaja.Text = ""
        dtiInicioRotacion.Value = Now
        cbTipoEnroll.Text = "Fichador"
        dtiVencimiento1.Text = ""
        dtiVencimiento2.Text = ""
        txtVencimiento1.Text = "__:__"
        txtVencimiento2.Text = "__:__"
        dtiFechaNacimiento.Text = ""
        txtDireccion.Text = ""
        txtTelefono.Text = ""
        txtMail.Text = ""
        txtCUIL.Text = ""
        lblHuellas.Text = "Cantidad huellas: 0"
        dtiVencimiento1.ForeColor = Color.Black
        dtiVencimiento2.ForeColor = Color.Black
        txtVencimiento1.ForeColor = Color.Black
        txtVencimiento2.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Bound to cmNueva's click; all of the work happens in pNuevaPersona.
    ''' </summary>
    Private Sub NuevaPersonaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles cmNueva.Click
        pNuevaPersona()
    End Sub
End Class
