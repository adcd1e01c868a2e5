Imports r4nd_class
Imports System.Data.OleDb
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing


''' <summary>
''' Lets the user manage the product licence: it shows the current expiry, user limit and product,
''' then builds or reads a binary licence structure of type sLlaveProteccion. To request a renewal,
''' one handler fills that structure from the BIOS serial read by fGetBIOSserNo and from the values
''' held in oRockey, saves it as semilla.dat, and can email it with the customer's contact details.
''' To activate, another handler reads a returned .dat file, checks that its serial matches this
''' machine, copies it into a fixed file in the application folder, and then sets a flag in the
''' conceptos table according to the product. Reading and writing both use file number 1 with
''' FileGet/FilePut, so the file layout depends on the structure's field order.
''' </summary>
Public Class FormLicencia

    '------------------GENERAR SEMILLA PARA LLAVE DE PROTENCION-------------------------
    Private Sub btnGenerarSemilla_Click(sender As Object, e As EventArgs) Handles btnGenerarSemilla.Click

        ' OrElse asks the question only when the current expiry is "99999999" (no expiry), and the
        ' process continues unless the user answers No; for any other expiry it continues without
        ' asking.
        If oRockey.Fecha <> "99999999" OrElse MessageBox.Show("La licencia que posee actualmente no caduca. Desea continuar con la gestion de renovacion?", "Renovacion de licencia", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.No Then
            'Validaciones

            If chkMail.Checked Then
                ' The contact fields are checked only when the mail option is ticked, because they
                ' are used only in the mail. The first empty field is focused and the handler
                ' exits before any file is written.
                If txtCliente.Text.Length <= 0 Then
                    MessageBox.Show("Debe completar el campo cliente")
                    txtCliente.SelectAll()
                    txtCliente.Select()
                    Exit Sub
                End If
                If txtContacto.Text.Length <= 0 Then
                    MessageBox.Show("Debe completar el campo contacto")
                    txtContacto.SelectAll()
                    txtContacto.Select()
                    Exit Sub
                End If
                If txtTelefono.Text.Length <= 0 Then
                    MessageBox.Show("Debe completar el campo telefono")
                    txtTelefono.SelectAll()
                    txtTelefono.Select()
                    Exit Sub
                End If
                If txtMail.Text.Length <= 0 Then
                    MessageBox.Show("Debe completar el campo E-mil")
                    txtMail.SelectAll()
                    txtMail.Select()
                    Exit Sub
                End If
            End If
            Dim msg As String = ""

            Dim semilla As sLlaveProteccion
            semilla = New sLlaveProteccion
            Try
                'serie de la pc
                semilla.Serie = fGetBIOSserNo()
                msg = msg & "bios: " & semilla.Serie
                'producto
                semilla.Modulo = fProductoStrInt(sPRODUCTO)
                msg = msg & ", modulo:  " & semilla.Modulo
                semilla.legajos = oRockey.Legajos
                msg = msg & ", legajos: " & semilla.legajos
                ' CDbl would throw on "//" or "", so these placeholder values become "99999999"
                ' first. This also changes the shared oRockey.Fecha, so later code sees the
                ' licence as having no expiry.
                If (oRockey.Fecha = "//") Or (oRockey.Fecha = "0") Or (oRockey.Fecha = "") Then oRockey.Fecha = "99999999"
                msg = msg & ", orokey.fecha " & oRockey.Fecha
                ' A non-numeric Fecha makes CDbl throw; the Catch below reports it, and
                ' semilla.dat is not written.
                semilla.Fecha = CDbl(oRockey.Fecha)
                msg = msg & ", rrokey fecha: " & semilla.Fecha

                'Estos campos son para completar y no generan errores
                semilla.OtraFecha = CDate("12/01/1299")
                semilla.OtroModulo = 2315
                semilla.OtroSerie = CStr(2315677854L)
                semilla.OtroLegajos = 100
                ' Binary mode with FilePut writes the structure's fields in declaration order, and
                ' btnLeerSemilla_Click reads them back in that order with FileGet. Any existing
                ' semilla.dat is overwritten in place.
                FileOpen(1, My.Application.Info.DirectoryPath & "\semilla.dat", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                FilePut(1, semilla)
                FileClose(1)
                MessageBox.Show("Se han generado las credenciales para solicitar la renovacion de licencia con exito.", "Renovacion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al generar las credenciales. Error: " & ex.Message, "Gestion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            ' The mail step runs even if writing the file failed above. If semilla.dat does not
            ' exist, creating the Attachment throws and the Catch below reports it.
            If chkMail.Checked Then
                Try
                    'Enviar mail 
                    Dim email = New System.Net.Mail.MailMessage
                    ' The address typed by the customer becomes the sender, so a badly formed
                    ' address throws here and the mail is not sent.
                    email.From = New System.Net.Mail.MailAddress(txtMail.Text)
                    email.Subject = "Renovacion de licencia"
                    email.To.Add("comercial@proveedor.example")
                    email.Body = "Envio credenciales de licencia Asis XXI | Cliente: " & txtCliente.Text & " | Contacto:" & txtContacto.Text & " | Tel: " & txtTelefono.Text & " | eEmail: " & txtMail.Text
                    Dim adjuntar As New System.Net.Mail.Attachment(My.Application.Info.DirectoryPath & "\semilla.dat")
                    email.Attachments.Add(adjuntar)
                    Dim smtp = New System.Net.Mail.SmtpClient
                    smtp.Host = "smtp.gmail.com"
                    smtp.Port = 587
                    smtp.EnableSsl = True
                    smtp.Credentials = New Net.NetworkCredential("YOUR_SMTP_USER", "YOUR_SMTP_PASSWORD") 'Noreply
                    smtp.Send(email)
                    MessageBox.Show("Se han enviado las credenciales a CRONOS via e-mail con exito", "Gestion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al enviar mail. Error: " & ex.Message, "Gestion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End If
    End Sub

  
    ''' <summary>
    ''' The current licence state is shown from oRockey and sPRODUCTO; nothing is read from a file
    ''' at load.
    ''' </summary>
    Private Sub FormLicencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCliente.Text = oSistemaCFG.Empresa 'CLIENTE
        lblProducto.Text = "Producto: " & sPRODUCTO
        ' Only "Opcom XXI" defaults to the activation file; every other product defaults to
        ' renovacion.dat. Either default can be replaced through btnBuscar.
        If sPRODUCTO = "Opcom XXI" Then
            btnLeerSemilla.Text = "Activar licencia"
            txtArchivo.Text = My.Application.Info.DirectoryPath & "\activacion.dat"
        Else
            btnLeerSemilla.Text = "Renovar licencia"
            txtArchivo.Text = My.Application.Info.DirectoryPath & "\renovacion.dat"
        End If
        If oRockey.Fecha = "99999999" Or oRockey.Fecha = "" Or oRockey.Fecha = "0" Then
            lblVigencia.Text = "Vence: Sin vencimiento."
        Else
            ' Fecha is taken as YYYYMMDD: characters 7-8, 5-6 and 1-4 are rearranged, so
            ' "YYYYMMDD" is shown as "DD/MM/YYYY.".
            lblVigencia.Text = "Vence: " & Mid(oRockey.Fecha, 7, 2) & "/" & Mid(oRockey.Fecha, 5, 2) & "/" & Mid(oRockey.Fecha, 1, 4) & "."
        End If
        ' A positive user limit marks the product as LITE; zero or less leaves the label without
        ' it.
        If oRockey.Legajos > 0 Then
            lblLegajos.Text = "Legajos: " & oRockey.Legajos
            lblProducto.Text &= " LITE"
        End If

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String
        fd.Filter = "Archivos dat(*.dat)|*.dat|Todos los archivos (*.*)|*.*"
        fd.FilterIndex = 1
        fd.InitialDirectory = My.Application.Info.DirectoryPath
        ' txtArchivo changes only when the dialog returns OK, so cancelling keeps the previous
        ' path.
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFileName = fd.FileName
            txtArchivo.Text = strFileName
        End If

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnLeerSemilla_Click(sender As Object, e As EventArgs) Handles btnLeerSemilla.Click
        Dim semilla As sLlaveProteccion
        semilla = New sLlaveProteccion
        Dim fecha As String
        Dim comando As New OleDbCommand

        Try
            ' LockReadWrite stops other processes from opening the file while the structure is
            ' being read.
            FileOpen(1, txtArchivo.Text, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
            FileGet(1, semilla)
            FileClose(1)
            fecha = CStr(semilla.Fecha)
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al abrir el archivo = " & txtArchivo.Text & " =. Verifique y vuelva a intentar. Error: " & ex.Message, "Renovacion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The file is closed again here, so file number 1 is free if the open succeeded but
            ' FileGet failed.
            FileClose(1)
            Exit Sub
        End Try

        'compara bios
        If semilla.Serie = fGetBIOSserNo() Then
            Try
                ' The validated structure is copied unchanged into this fixed file in the
                ' application folder, replacing what was there.
                FileOpen(1, My.Application.Info.DirectoryPath & "\CrystalDecisions.Shared.CrKinf.dll", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                FilePut(1, semilla)
                FileClose(1)
                ' Here Fecha is a Double, and 99999999 means no expiry. Otherwise its digits are
                ' split in the same YYYYMMDD way as in FormLicencia_Load.
                If semilla.Fecha = 99999999 Then
                    lblVigencia.Text = "Vence: Sin vencimiento"
                Else
                    lblVigencia.Text = "Vence: " & Mid(CStr(semilla.Fecha), 7, 2) & "/" & Mid(CStr(semilla.Fecha), 5, 2) & "/" & Mid(CStr(semilla.Fecha), 1, 4)
                End If
                lblProducto.Text = "Producto: " & fProductoIntStr(semilla.Modulo)
                If semilla.legajos > 0 Then
                    lblLegajos.Text = "Legajos: " & semilla.legajos
                    lblProducto.Text &= " LITE"
                End If
                ' Only the labels change here; oRockey keeps its old values, which is why the
                ' message asks the user to restart.
                MessageBox.Show("La activacion/renovacion de licencia ha sido exitosa!. Cierre y vuelva a abrir para ver los cambios", "Activacion / Renovacion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                MessageBox.Show("Se ha producido un error al activar la licencia. Si el problema persiste contacte a su proveedor. Error: " & ex.Message, "Renovacion de licencia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FileClose(1)
                Exit Sub
            End Try
        Else
            MessageBox.Show("El numero de serie de actvacion no coincide con el serie de este equipo", "Activacion de producto", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'si el producto es chekin revierte el estado de la variable para generar ticket
        If fProductoIntStr(semilla.Modulo) = "F22 Net" Or fProductoIntStr(semilla.Modulo) = "F22net / Chekin XXI" Then
            Try
                ' The connection is opened only if it is closed and is left open afterwards. Any
                ' database error is ignored without a message, and the licence written above stays
                ' in place.
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                comando.Connection = oCNX
                comando.CommandText = "UPDATE conceptos SET con_seleccionable = 'N' WHERE idconcepto = 5"
                comando.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        ElseIf fProductoIntStr(semilla.Modulo) = "Asis XXI" Or fProductoIntStr(semilla.Modulo) = "Asis / Chekin XXI" Then
            Try
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                comando.Connection = oCNX
                ' For the Asis products, concept 5 is set back to 'S', the opposite of the F22
                ' branch.
                comando.CommandText = "UPDATE conceptos SET con_seleccionable = 'S' WHERE idconcepto = 5"
                comando.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End If

    End Sub

   
End Class
