' Validates the work-shift form before it is saved and marks the shift as edited whenever one of
' its fields changes. fValidarPantalla runs one check after another, based on oHorario.Tipo, and
' stops at the first one that fails: it shows an error box, moves focus to the field to fix, and
' returns False. Types "2"/"5" check the txtJC fields, types "1"/"4" check the txtJP fields, and
' types "3"/"6" must give a day-change time. Every other change handler sets oJornada.Cambio to
' True, and two of them also turn cbJCExtI on or off.
Imports DevComponents.DotNetBar

Partial Public Class formJornada
    Inherits System.Windows.Forms.Form

#Region "Validar pantalla"

    ''' <summary>
    ''' Returns True only when every check for the current oHorario.Tipo passes. The day checks read
    ''' oJornada.DiaNum and oJornada.DiasStr rather than intDias or the checkboxes, so those values
    ''' must already match the controls before this is called. It stops at the first failure, so the
    ''' user sees one message at a time.
    ''' </summary>
    Public Function fValidarPantalla() As Boolean
        Dim lMinutosEntrada As Integer
        ' Types "4", "5" and "6" need a day count above zero. Every other type needs at least one
        ' day, because a DiasStr of seven "0" characters is rejected.
        If oHorario.Tipo = "5" Or oHorario.Tipo = "4" Or oHorario.Tipo = "6" Then
            If oJornada.DiaNum <= 0 Then
                MessageBox.Show("No se puede definir una jornada del tipo rotativa con cantidad de dias en 0 (cero).", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focus goes to the day-count control so the user can correct the value at once.
                intDias.Select()
                Return False
            End If
        Else
            ' This is a plain string comparison, so the test fails only when DiasStr is exactly
            ' "0000000".
            If oJornada.DiasStr = "0000000" Then
                MessageBox.Show("No se puede definir una jornada del tipo fija sin elegir ningun dia.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' chkLunes gets focus as the first of the day checkboxes.
                chkLunes.Select()
                Return False
            End If

        End If
        ' Types "2" and "5" use the txtJC set of times. Types "1" and "4" fall to the Else branch,
        ' and types "3" and "6" get no time checks there.
        If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            ' "__:__" is the untouched mask, so an empty time is allowed and skips the range
            ' check. Characters 1-2 are read as hours and characters 4-5 as minutes. For example,
            ' "25:10" fails on hours (25 > 23) and "08:75" fails on minutes (75 > 59).
            If txtJCE1.Text <> "__:__" Then
                If CDbl(Mid(txtJCE1.Text, 1, 2)) > 23 Or CDbl(Mid(txtJCE1.Text, 4, 2)) > 59 Then
                    MessageBox.Show("Error en la hora de entrada.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtJCE1.Select()
                    ' Selecting all the text after focusing means the next keystrokes replace the
                    ' bad value instead of adding to it.
                    txtJCE1.SelectAll()
                    Return False
                End If
            End If
            If txtJCS1.Text <> "__:__" Then
                If CDbl(Mid(txtJCS1.Text, 1, 2)) > 23 Or CDbl(Mid(txtJCS1.Text, 4, 2)) > 59 Then
                    MessageBox.Show("Error en la hora de salida.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtJCS1.Select()
                    txtJCS1.SelectAll()
                    Return False
                End If
            End If

            ' Only the end of extras is range-checked in this block. The start of extras
            ' (txtJCExtE) is used only in the ordering test further down.
            If txtJCExtS.Text <> "__:__" Then
                If CDbl(Mid(txtJCExtS.Text, 1, 2)) > 23 Or CDbl(Mid(txtJCExtS.Text, 4, 2)) > 59 Then
                    MessageBox.Show("Error en la hora de fin de extras.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtJCExtS.Select()
                    txtJCExtS.SelectAll()
                    Return False
                End If
            End If

            ' The pause end is checked before the pause start, so when both are bad the end is
            ' reported first. The pause times are not part of any ordering test.
            If txtJCPauS.Text <> "__:__" Then
                If CDbl(Mid(txtJCPauS.Text, 1, 2)) > 23 Or CDbl(Mid(txtJCPauS.Text, 4, 2)) > 59 Then
                    MessageBox.Show("Error en la hora de fin de pausa.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtJCPauS.Select()
                    txtJCPauS.SelectAll()
                    Return False
                End If
            End If
            If txtJCPauE.Text <> "__:__" Then
                If CDbl(Mid(txtJCPauE.Text, 1, 2)) > 23 Or CDbl(Mid(txtJCPauE.Text, 4, 2)) > 59 Then
                    MessageBox.Show("Error en la hora de comienzo de pausa.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtJCPauE.Select()
                    txtJCPauE.SelectAll()
                    Return False
                End If
            End If

            ' -9999 stands for "no time". fHoraStrInt results above -9999 count as a real value,
            ' so if the entry is empty, lMinutosEntrada stays -9999 and any exit passes.
            lMinutosEntrada = -9999
            If fHoraStrInt(txtJCE1.Text) > -9999 Then lMinutosEntrada = fHoraStrInt(txtJCE1.Text)
            ' The exit may not come before the entry. For example, if the entry gives 600 and the
            ' exit gives 540, the test fails; equal values pass because the test is strictly
            ' greater. The message reminds the user that + and - mark times on the next or
            ' previous day.
            If fHoraStrInt(txtJCS1.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJCS1.Text) Then
                txtJCS1.Select()
                txtJCS1.SelectAll()
                MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' When there is a start of extras, it replaces the main entry as the reference.
            ' Without one, the end of extras is compared against the main entry from above.
            If fHoraStrInt(txtJCExtE.Text) > -9999 Then lMinutosEntrada = fHoraStrInt(txtJCExtE.Text)
            If fHoraStrInt(txtJCExtS.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJCExtS.Text) Then
                txtJCExtS.Select()
                txtJCExtS.SelectAll()
                MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Else
            ' Only types "1" and "4" are checked in this branch, so type "3" and type "6" skip all
            ' time checks here.
            If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
                ' Unlike the other fields, entry 1 is also skipped when its text is the empty
                ' string, not only when it shows the mask.
                If txtJPE1.Text <> "__:__" And txtJPE1.Text <> "" Then
                    If CDbl(Mid(txtJPE1.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPE1.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la hora de entrada 1.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPE1.Select()
                        txtJPE1.SelectAll()
                        Return False
                    End If
                End If
                If txtJPS1.Text <> "__:__" Then
                    If CDbl(Mid(txtJPS1.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPS1.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la hora de salida 1.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPS1.Select()
                        txtJPS1.SelectAll()
                        Return False
                    End If
                End If
                ' Entry 2 and exit 2 get the same hours 0-23 and minutes 0-59 checks as the first
                ' pair.
                If txtJPE2.Text <> "__:__" Then
                    If CDbl(Mid(txtJPE2.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPE2.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la hora de Entrada 2.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPE2.Select()
                        txtJPE2.SelectAll()
                        Return False
                    End If
                End If
                If txtJPS2.Text <> "__:__" Then
                    If CDbl(Mid(txtJPS2.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPS2.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la hora de salida 2.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPS2.Select()
                        txtJPS2.SelectAll()
                        Return False
                    End If
                End If

                ' The start and end of extras are range-checked the same way before the ordering
                ' tests use them.
                If txtJPExE.Text <> "__:__" Then
                    If CDbl(Mid(txtJPExE.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPExE.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la entrada de extras .", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPExE.Select()
                        txtJPExE.SelectAll()
                        Return False
                    End If
                End If
                If txtJPExS.Text <> "__:__" Then
                    If CDbl(Mid(txtJPExS.Text, 1, 2)) > 23 Or CDbl(Mid(txtJPExS.Text, 4, 2)) > 59 Then
                        MessageBox.Show("Error en la salida de extras.", "Error en la carga de datos. Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtJPExS.Select()
                        txtJPExS.SelectAll()
                        Return False
                    End If
                End If

                lMinutosEntrada = -9999
                If fHoraStrInt(txtJPE1.Text) > -9999 Then lMinutosEntrada = fHoraStrInt(txtJPE1.Text)
                If fHoraStrInt(txtJPExE.Text) > -9999 And fHoraStrInt(txtJPExE.Text) < lMinutosEntrada Then lMinutosEntrada = fHoraStrInt(txtJPExE.Text)

                ' Entry 2 is compared with the earliest entry, not with exit 1, so any second
                ' entry at or after that reference passes.
                If fHoraStrInt(txtJPE2.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJPE2.Text) Then
                    txtJPE2.Select()
                    txtJPE2.SelectAll()
                    MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Exit 1, exit 2 and the end of extras are each tested against that same earliest
                ' entry, in this order. The first one that comes before it is reported.
                If fHoraStrInt(txtJPS1.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJPS1.Text) Then
                    txtJPS1.Select()
                    txtJPS1.SelectAll()
                    MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If fHoraStrInt(txtJPS2.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJPS2.Text) Then
                    txtJPS2.Select()
                    txtJPS2.SelectAll()
                    MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                If fHoraStrInt(txtJPExS.Text) > -9999 And lMinutosEntrada > fHoraStrInt(txtJPExS.Text) Then
                    txtJPExS.Select()
                    txtJPExS.SelectAll()
                    MessageBox.Show("Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        End If

        ' Types "3" and "6" must set a day-change time. The untouched mask "__:__" counts as
        ' missing, and no range check is made on it here.
        If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            If txtCambioDia.Text = "__:__" Then
                txtCambioDia.Select()
                txtCambioDia.SelectAll()
                MessageBox.Show("Verifique los datos ingresados. Falta definir el cambio de dia.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        ' Reaching this line means every check that applies to the current type has passed.
        Return True

    End Function

#End Region

    ''' <summary>
    ''' Saving is handed off entirely to pGrabarJornada. This handler does not call fValidarPantalla
    ''' itself.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarJornada()
    End Sub
    Private Sub txtCambioDia_LostFocus(sender As Object, e As EventArgs) Handles txtCambioDia.LostFocus
        ' When focus leaves the field, fMascaraHora reformats whatever the user typed, so the
        ' day-change text can change after editing.
        Me.txtCambioDia.Text = fMascaraHora(Me.txtCambioDia.Text)
    End Sub
    Private Sub intDias_ValueChanged(sender As Object, e As EventArgs) Handles intDias.ValueChanged
        ' This and the handlers below each set oJornada.Cambio to True on any edit. The flag is
        ' only ever set to True here.
        oJornada.Cambio = True
    End Sub
    Private Sub chkLunes_CheckedChanged(sender As Object, e As EventArgs) Handles chkLunes.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkMartes_CheckedChanged(sender As Object, e As EventArgs) Handles chkMartes.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkMiercoles_CheckedChanged(sender As Object, e As EventArgs) Handles chkMiercoles.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkJueves_CheckedChanged(sender As Object, e As EventArgs) Handles chkJueves.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkViernes_CheckedChanged(sender As Object, e As EventArgs) Handles chkViernes.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkSabado_CheckedChanged(sender As Object, e As EventArgs) Handles chkSabado.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub chkDomingo_CheckedChanged(sender As Object, e As EventArgs) Handles chkDomingo.CheckedChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJCE1_TextChanged(sender As Object, e As EventArgs) Handles txtJCE1.TextChanged
        oJornada.Cambio = True
        ' The extras option cbJCExtI can be chosen only while both the entry and the exit are
        ' still the empty mask "__:__". Typing into either one disables it.
        If txtJCE1.Text = "__:__" And txtJCS1.Text = "__:__" Then
            cbJCExtI.Enabled = True
        Else
            cbJCExtI.Enabled = False
        End If

    End Sub
    Private Sub txtJCPauE_TextChanged(sender As Object, e As EventArgs) Handles txtJCPauE.TextChanged
        oJornada.Cambio = True

    End Sub
    Private Sub txtJCExtE_TextChanged(sender As Object, e As EventArgs) Handles txtJCExtE.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJCPauTiempo_TextChanged(sender As Object, e As EventArgs) Handles txtJCPauTiempo.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJCS1_TextChanged(sender As Object, e As EventArgs) Handles txtJCS1.TextChanged
        oJornada.Cambio = True
        ' The same test is repeated on the exit handler, so the enabled state stays correct
        ' whichever of the two fields changes.
        If txtJCE1.Text = "__:__" And txtJCS1.Text = "__:__" Then
            cbJCExtI.Enabled = True
        Else
            cbJCExtI.Enabled = False
        End If

    End Sub
    Private Sub txtJCPauS_TextChanged(sender As Object, e As EventArgs) Handles txtJCPauS.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJCExtS_TextChanged(sender As Object, e As EventArgs) Handles txtJCExtS.TextChanged
        oJornada.Cambio = True
    End Sub

    Private Sub cbJCExtA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJCExtA.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub cbJCExtI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJCExtI.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub cbJCExtP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJCExtP.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJPE1_TextChanged(sender As Object, e As EventArgs) Handles txtJPE1.TextChanged
        oJornada.Cambio = True

    End Sub
    Private Sub txtJPE2_TextChanged(sender As Object, e As EventArgs) Handles txtJPE2.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJPExE_TextChanged(sender As Object, e As EventArgs) Handles txtJPExE.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJPS1_TextChanged(sender As Object, e As EventArgs) Handles txtJPS1.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJPS2_TextChanged(sender As Object, e As EventArgs) Handles txtJPS2.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJPExS_TextChanged(sender As Object, e As EventArgs) Handles txtJPExS.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub cbJPExtA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJPExtA.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub cbJPExtI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJPExtI.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub cbJPExtP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJPExtP.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtCambioDia_TextChanged(sender As Object, e As EventArgs) Handles txtCambioDia.TextChanged
        oJornada.Cambio = True
    End Sub

    ''' <summary>
    ''' The three concept combos and their quantity boxes, along with the two entry limits, mark the
    ''' shift as changed in the same way.
    ''' </summary>
    Private Sub cbJFConcepto1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJFConcepto1.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub

    Private Sub cbJFConcepto2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJFConcepto2.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub

    Private Sub cbJFConcepto3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbJFConcepto3.SelectedIndexChanged
        oJornada.Cambio = True
    End Sub

    Private Sub txtJFCantidad1_TextChanged(sender As Object, e As EventArgs) Handles txtJFCantidad1.TextChanged
        oJornada.Cambio = True
    End Sub

    Private Sub txtJFCantidad2_TextChanged(sender As Object, e As EventArgs) Handles txtJFCantidad2.TextChanged
        oJornada.Cambio = True
    End Sub

    Private Sub txtJFCantidad3_TextChanged(sender As Object, e As EventArgs) Handles txtJFCantidad3.TextChanged
        oJornada.Cambio = True
    End Sub

    Private Sub txtJFEntradaTope_TextChanged(sender As Object, e As EventArgs) Handles txtJFEntradaTope.TextChanged
        oJornada.Cambio = True
    End Sub
    Private Sub txtJFEntradaMinima_TextChanged(sender As Object, e As EventArgs) Handles txtJFEntradaMinima.TextChanged
        oJornada.Cambio = True
    End Sub
    ''' <summary>
    ''' Length 4 with ":" in position 3, such as "08:3", matches none of the branches and is left
    ''' unchanged. So is a length-3 text like "8:3" or "08+". An empty text is also left unchanged.
    ''' </summary>
    Private Sub txtJFEntradaMinima_LostFocus(sender As Object, e As EventArgs) Handles txtJFEntradaMinima.LostFocus
        ' Pads a short typed time into hh:mm. A third character that is already ":", "+" or "-"
        ' leaves the text alone. Examples: "083" becomes "08:30", because the single minute digit
        ' is taken as tens; "08" becomes "08:00"; "8" becomes "08:00"; "0830" and "8:30" become
        ' "08:30".
        ' Text of length 5 or more is never changed.
        If txtJFEntradaMinima.Text.Length = 3 And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = ":" And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = "+" And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = "-" Then
            txtJFEntradaMinima.Text = Mid(txtJFEntradaMinima.Text, 1, 2) + ":" + Mid(txtJFEntradaMinima.Text, 3, 1) + "0"
        ElseIf txtJFEntradaMinima.Text.Length = 2 Then
            txtJFEntradaMinima.Text = Mid(txtJFEntradaMinima.Text, 1, 2) + ":00"
        ElseIf txtJFEntradaMinima.Text.Length = 1 Then
            txtJFEntradaMinima.Text = "0" + Mid(txtJFEntradaMinima.Text, 1, 1) + ":00"
        ElseIf txtJFEntradaMinima.Text.Length = 4 And Mid(txtJFEntradaMinima.Text, 2, 1) = ":" Then
            txtJFEntradaMinima.Text = "0" + txtJFEntradaMinima.Text
        ElseIf txtJFEntradaMinima.Text.Length = 4 And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = ":" And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = "+" And
            Not Mid(txtJFEntradaMinima.Text, 3, 1) = "-" Then
            ' This branch formats four digits without a separator. A length-4 text with ":" in
            ' position 2 never reaches it, because the earlier branch takes it first.
            txtJFEntradaMinima.Text = Mid(txtJFEntradaMinima.Text, 1, 2) + ":" + Mid(txtJFEntradaMinima.Text, 3, 2)
        End If
    End Sub
End Class
