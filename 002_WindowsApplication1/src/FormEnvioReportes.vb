Imports System.Data.OleDb

''' <summary>
''' The rules of the automatic sending of reports (reportesEnvios): each names a saved report
''' template, the day of the month or the weekdays and the time to send it, the days back that it
''' covers and the mail that it goes to. frmPrincipal's timerReportes sends the rules that are due.
''' </summary>
Public Class FormEnvioReportes

    ''' <summary>
    ''' Fills the template combo with template names and the list with the rules' id and
    ''' description; Nuevo depends on permisoEnvioReportes matching pABM, and Grabar stays off until
    ''' a rule is selected or Nuevo is pressed.
    ''' </summary>
    Private Sub FormEnvioReportes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pCargarCombo("select plantilla as descripcion from reportesPlantillas order by plantilla", cbPlantilla, oCNX)
        pCargarEnvios("select idenvio, descripcion from reportesEnvios order by descripcion", lvEnvios)
        btnNuevo.Enabled = oUsuarioLogueado.permisoEnvioReportes = pABM
        btnGrabar.Enabled = False
    End Sub

    Private Sub lvEnvios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvEnvios.SelectedIndexChanged
        If lvEnvios.SelectedItems.Count = 0 Then Exit Sub
        oEnvioReporte.operacion = tEDIT
        oEnvioReporte = fBuscarEnvios(CLng(lvEnvios.SelectedItems(0).Text), oCNX)
        With oEnvioReporte
            txtDescripcion.Text = .Descripcion
            ' The rule stores the template by id, so the name is looked up to show it;
            ' concatenating with an empty string makes the result a String.
            cbPlantilla.Text = "" & fValorConsulta(oCNX, "select plantilla from reportesPlantillas where idplantilla = ?", .plantilla)
            txtMail.Text = .email
            txtHoraEnvio.Text = fHoraIntStr(.horaEnvio)
            ' Negative values are shown as 0, so a stored -1 appears as "0".
            txtDiaEnvio.Text = Math.Max(.diaEnvio1, 0)
            chkLunes.Checked = .lunes
            chkMartes.Checked = .martes
            chkMiercoles.Checked = .miercoles
            chkJueves.Checked = .jueves
            chkViernes.Checked = .viernes
            chkSabado.Checked = .sabado
            chkDomingo.Checked = .domingo
            chkMesAnterior.Checked = .mesAnterior
            txtDiasDesde.Text = Math.Max(.diasDesde, 0)
            txtDiasHasta.Text = Math.Max(.diasHasta, 0)
        End With
        ' Grabar follows the same permission check that Load applies to Nuevo.
        btnGrabar.Enabled = oUsuarioLogueado.permisoEnvioReportes = pABM
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        oEnvioReporte.inicializarEnvio()
        oEnvioReporte.operacion = tNEW
        ' Form.Controls holds only the controls placed directly on the form, so fields inside a
        ' container are not cleared here.
        For Each control As Control In Controls
            If TypeOf control Is TextBox Then control.Text = ""
            If TypeOf control Is CheckBox Then DirectCast(control, CheckBox).Checked = False
        Next
        cbPlantilla.SelectedIndex = -1
        btnGrabar.Enabled = True
        txtDescripcion.Select()
    End Sub

    Private Sub txtHoraEnvio_LostFocus(sender As Object, e As EventArgs) Handles txtHoraEnvio.LostFocus
        txtHoraEnvio.Text = fMascaraHora(txtHoraEnvio.Text)
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim iResultado As Integer
        With oEnvioReporte
            .Descripcion = txtDescripcion.Text
            ' When the lookup returns Nothing, meaning no template has that name, -1 is stored as
            ' the template.
            .plantilla = If(fValorConsulta(oCNX, "select idplantilla from reportesPlantillas where plantilla = ?", cbPlantilla.Text), -1)
            .email = txtMail.Text
            ' The mask is applied again here, so the stored value does not depend on the LostFocus
            ' handler having run first.
            .horaEnvio = fHoraStrInt(fMascaraHora(txtHoraEnvio.Text))
            ' Val reads only the leading number: empty text gives 0, and "15a" gives 15.
            .diaEnvio1 = Val(txtDiaEnvio.Text)
            .lunes = chkLunes.Checked
            .martes = chkMartes.Checked
            .miercoles = chkMiercoles.Checked
            .jueves = chkJueves.Checked
            .viernes = chkViernes.Checked
            .sabado = chkSabado.Checked
            .domingo = chkDomingo.Checked
            .mesAnterior = chkMesAnterior.Checked
            .diasDesde = Val(txtDiasDesde.Text)
            .diasHasta = Val(txtDiasHasta.Text)
        End With
        If oEnvioReporte.operacion = tNEW Then
            iResultado = fAltaEnvios(oCNX, oEnvioReporte)
        Else
            iResultado = fEditarEnvios(oEnvioReporte, oCNX)
        End If

        ' eDES means the description is already used; a result of zero or more means success, and
        ' any other negative result shows no message.
        If iResultado = eDES Then
            MessageBox.Show("Ya existe un envio con la descripcion " & txtDescripcion.Text & ".", "Envio automatico de reportes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf iResultado >= 0 Then
            MessageBox.Show("Grabacion exitosa del envio " & txtDescripcion.Text & ".", "Envio automatico de reportes", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' For an insert, the result is the new rule's id; switching to tEDIT makes a second
            ' Grabar update this rule instead of inserting it again.
            If oEnvioReporte.operacion = tNEW Then oEnvioReporte.idEnvio = iResultado
            oEnvioReporte.operacion = tEDIT
            pCargarEnvios("select idenvio, descripcion from reportesEnvios order by descripcion", lvEnvios)
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
