' Copies the shift definition shown on the form into oJornada and reformats time text boxes as
' they lose focus. pCapturarDatosPantalla clears oJornada, builds a seven-character day mask, then
' reads the time fields that match oHorario.Tipo: types 1 and 4 use the JP boxes, 2 and 5 the JC
' boxes, and 3 and 6 the JF quantities and limits. Concept labels picked in combo boxes are turned
' into IDs by queries over oCNX. The LostFocus handlers pass each time box through fMascaraHora,
' and two labels check or clear every day box at once.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Controls
Partial Public Class formJornada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LimpiarValores has to run first, because most assignments below are conditional, so any
    ''' field skipped for the current Tipo or for an empty combo keeps the value LimpiarValores
    ''' leaves.
    ''' </summary>
    Private Sub pCapturarDatosPantalla()
        oJornada.LimpiarValores()
        oJornada.DiaNum = intDias.Value
        ' DiasStr is reset before the appends below, so it ends with exactly seven characters in
        ' Monday-to-Sunday order, one per checkbox; for example, Monday, Wednesday and Friday
        ' checked gives "1010100".
        oJornada.DiasStr = ""
        If chkLunes.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkMartes.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkMiercoles.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkJueves.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkViernes.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkSabado.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If
        If chkDomingo.Checked = True Then
            oJornada.DiasStr &= "1"
        Else
            oJornada.DiasStr &= "0"
        End If

        ' Tipo is compared as a string. Types 1 and 4 take the first entry from the JP box and
        ' types 2 and 5 from the JC box, while any other Tipo leaves E1 at its cleared value.
        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            oJornada.E1 = fHoraStrInt(txtJPE1.Text)
        End If
        If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            oJornada.E1 = fHoraStrInt(txtJCE1.Text)
        End If

        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            oJornada.S1 = fHoraStrInt(txtJPS1.Text)
        End If
        If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            oJornada.S1 = fHoraStrInt(txtJCS1.Text)
        End If

        ' The second entry and exit are read from the JP boxes for every Tipo, with no Tipo check.
        oJornada.E2 = fHoraStrInt(txtJPE2.Text)
        oJornada.S2 = fHoraStrInt(txtJPS2.Text)

        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            oJornada.ExE = fHoraStrInt(txtJPExE.Text)
        End If
        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            oJornada.ExS = fHoraStrInt(txtJPExS.Text)
        End If

        If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            oJornada.ExE = fHoraStrInt(txtJCExtE.Text)
        End If
        If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            oJornada.ExS = fHoraStrInt(txtJCExtS.Text)
        End If

        ' The pause fields come from the JC boxes whatever the Tipo is.
        oJornada.PausaE = fHoraStrInt(txtJCPauE.Text)
        oJornada.PausaS = fHoraStrInt(txtJCPauS.Text)
        oJornada.PausaTiempo = fHoraStrInt(txtJCPauTiempo.Text)

        ' Each label is placed inside a SQL string literal with single quotes doubled, so a label
        ' that contains an apostrophe does not end the literal early. An empty combo skips the
        ' lookup and leaves the Ext field as cleared.
        If cbJPExtA.Text.Length > 0 Then oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJPExtA.Text, "'", "''") & "'", oCNX)
        If cbJPExtI.Text.Length > 0 Then oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJPExtI.Text, "'", "''") & "'", oCNX)
        If cbJPExtP.Text.Length > 0 Then oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJPExtP.Text, "'", "''") & "'", oCNX)

        ' These lookups run after the JP ones, so when both a JP and a JC combo hold text, the JC
        ' result overwrites Ext1, Ext2 or Ext3.
        If cbJCExtA.Text.Length > 0 Then oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJCExtA.Text, "'", "''") & "'", oCNX)
        If cbJCExtI.Text.Length > 0 Then oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJCExtI.Text, "'", "''") & "'", oCNX)
        If cbJCExtP.Text.Length > 0 Then oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJCExtP.Text, "'", "''") & "'", oCNX)

        ' The concept lookups are not tied to Tipo and run whenever their combo has text.
        If cbJFConcepto1.Text.Length > 0 Then oJornada.Concepto1 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJFConcepto1.Text, "'", "''") & "'", oCNX)
        If cbJFConcepto2.Text.Length > 0 Then oJornada.Concepto2 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJFConcepto2.Text, "'", "''") & "'", oCNX)
        If cbJFConcepto3.Text.Length > 0 Then oJornada.Concepto3 = fBuscarID("select idconcepto as ID from conceptos where con_etiqueta = '" & Replace(cbJFConcepto3.Text, "'", "''") & "'", oCNX)

        ' Only types 3 and 6 read the quantities, the entry limits and the day-change time, all
        ' parsed as hh:mm text by fHoraStrInt.
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.Cantidad1 = fHoraStrInt(txtJFCantidad1.Text)
        End If
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.Cantidad2 = fHoraStrInt(txtJFCantidad2.Text)
        End If
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.Cantidad3 = fHoraStrInt(txtJFCantidad3.Text)
        End If
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.EntradaTope = fHoraStrInt(txtJFEntradaTope.Text)
        End If
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.EntradaMinima = fHoraStrInt(txtJFEntradaMinima.Text)
        End If
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            oJornada.CambioDia = fHoraStrInt(txtCambioDia.Text)
        End If

        ' Negative quantities are raised to 0. This check runs for every Tipo, including those
        ' that did not read the quantity boxes.
        If oJornada.Cantidad1 < 0 Then oJornada.Cantidad1 = 0
        If oJornada.Cantidad2 < 0 Then oJornada.Cantidad2 = 0
        If oJornada.Cantidad3 < 0 Then oJornada.Cantidad3 = 0

    End Sub

    ''' <summary>
    ''' Each LostFocus handler replaces the box text with the result of fMascaraHora, so the text
    ''' fHoraStrInt later parses is the reformatted version.
    ''' </summary>
    Private Sub txtJCE1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCE1.LostFocus

        txtJCE1.Text = fMascaraHora(txtJCE1.Text)

    End Sub
    Private Sub txtJCS1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCS1.LostFocus

        txtJCS1.Text = fMascaraHora(txtJCS1.Text)

    End Sub
    Private Sub txtJCExtE_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCExtE.LostFocus

        txtJCExtE.Text = fMascaraHora(txtJCExtE.Text)

    End Sub
    Private Sub txtJCExts_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCExtS.LostFocus

        txtJCExtS.Text = fMascaraHora(txtJCExtS.Text)

    End Sub

    Private Sub txtJCpauE_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCPauE.LostFocus

        txtJCPauE.Text = fMascaraHora(txtJCPauE.Text)

    End Sub
    Private Sub txtJCpaus_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCPauS.LostFocus

        txtJCPauS.Text = fMascaraHora(txtJCPauS.Text)

    End Sub
    ''' <summary>
    ''' For the pause length only, the placeholder "__:__" returned by the mask is turned into
    ''' "00:00", so a pause length left blank is captured as zero.
    ''' </summary>
    Private Sub txtJCpautiempo_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJCPauTiempo.LostFocus

        txtJCPauTiempo.Text = fMascaraHora(txtJCPauTiempo.Text)
        If txtJCPauTiempo.Text = "__:__" Then txtJCPauTiempo.Text = "00:00"

    End Sub
    Private Sub txtJPE1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPE1.LostFocus

        txtJPE1.Text = fMascaraHora(txtJPE1.Text)

    End Sub
    Private Sub txtJpS1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPS1.LostFocus

        txtJPS1.Text = fMascaraHora(txtJPS1.Text)

    End Sub
    Private Sub txtJPE2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPE2.LostFocus

        txtJPE2.Text = fMascaraHora(txtJPE2.Text)

    End Sub
    Private Sub txtJPS2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPS2.LostFocus

        txtJPS2.Text = fMascaraHora(txtJPS2.Text)

    End Sub

    Private Sub txtJPExE_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPExE.LostFocus

        txtJPExE.Text = fMascaraHora(txtJPExE.Text)

    End Sub
    Private Sub txtJPExS_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJPExS.LostFocus

        txtJPExS.Text = fMascaraHora(txtJPExS.Text)

    End Sub
    ''' <summary>
    ''' The quantity boxes use the same time mask as the clock times, so quantities are typed and
    ''' stored as hh:mm durations.
    ''' </summary>
    Private Sub txtJFCantidad1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJFCantidad1.LostFocus

        txtJFCantidad1.Text = fMascaraHora(txtJFCantidad1.Text)

    End Sub
    Private Sub txtJFCantidad2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJFCantidad2.LostFocus

        txtJFCantidad2.Text = fMascaraHora(txtJFCantidad2.Text)

    End Sub
    Private Sub txtJFCantidad3_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJFCantidad3.LostFocus

        txtJFCantidad3.Text = fMascaraHora(txtJFCantidad3.Text)

    End Sub
    ''' <summary>
    ''' The entry-limit box is reformatted in the same way as the other time boxes.
    ''' </summary>
    Private Sub txtJFEntradaTope_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJFEntradaTope.LostFocus

        txtJFEntradaTope.Text = fMascaraHora(txtJFEntradaTope.Text)

    End Sub
    ''' <summary>
    ''' Checks all seven day boxes, so the next capture builds DiasStr as "1111111".
    ''' </summary>
    Private Sub lblTodos_Click(sender As System.Object, e As System.EventArgs) Handles lblTodos.Click

        chkLunes.Checked = True
        chkMartes.Checked = True
        chkMiercoles.Checked = True
        chkJueves.Checked = True
        chkViernes.Checked = True
        chkSabado.Checked = True
        chkDomingo.Checked = True

    End Sub
    ''' <summary>
    ''' Clears all seven day boxes, so the next capture builds DiasStr as "0000000".
    ''' </summary>
    Private Sub lblNinguno_Click(sender As System.Object, e As System.EventArgs) Handles lblNinguno.Click

        chkLunes.Checked = False
        chkMartes.Checked = False
        chkMiercoles.Checked = False
        chkJueves.Checked = False
        chkViernes.Checked = False
        chkSabado.Checked = False
        chkDomingo.Checked = False

    End Sub
End Class
