' Normalizes times typed into a set of formMMD text boxes and lets the user edit a time in the
' lvFichadas list. Each LostFocus handler pads short input into an hh:mm shape. All but the three
' txtCantidad boxes then pass the text through fMascaraHora and write the result back. Editing a
' list row through pEditarFichada also uses fMascaraHora, then raises both change flags on the
' shared oResultadoMMD object. The context-menu item only hands off to pCalcularResultados.
Partial Public Class formMMD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when txtS2 loses focus. The same padding rules are copied into every LostFocus handler
    ''' below, so a change to the rules has to be repeated in each of them.
    ''' </summary>
    Private Sub txtS2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtS2.LostFocus
        ' Three characters whose third is not ':', '+' or '-' are read as two hour digits plus the
        ' tens digit of the minutes, so "123" becomes "12:30". Text like "12:" or "12+" skips
        ' every branch and reaches fMascaraHora unchanged. Mid is 1-based, so Mid(text, 3, 1) is
        ' the third character.
        If txtS2.Text.Length = 3 And Not (Mid(txtS2.Text, 3, 1) = ":" Or Mid(txtS2.Text, 3, 1) = "+" Or Mid(txtS2.Text, 3, 1) = "-") Then
            txtS2.Text = Mid(txtS2.Text, 1, 2) + ":" + Mid(txtS2.Text, 3, 1) + "0"
        ElseIf txtS2.Text.Length = 2 Then
            ' Two characters are taken as whole hours, so "08" becomes "08:00". Nothing checks for
            ' digits here, so any two characters get ":00" appended.
            txtS2.Text = Mid(txtS2.Text, 1, 2) + ":00"
        ElseIf txtS2.Text.Length = 1 Then
            ' One character is taken as a single-digit hour and zero-padded, so "8" becomes
            ' "08:00".
            txtS2.Text = "0" + Mid(txtS2.Text, 1, 1) + ":00"
        ElseIf txtS2.Text.Length = 4 And Not (Mid(txtS2.Text, 3, 1) = ":" Or Mid(txtS2.Text, 3, 1) = "+" Or Mid(txtS2.Text, 3, 1) = "-") Then
            txtS2.Text = Mid(txtS2.Text, 1, 2) + ":" + Mid(txtS2.Text, 3, 2)
        End If

        ' The padded text goes through fMascaraHora last, so whatever that function returns is
        ' what the box finally shows.
        txtS2.Text = fMascaraHora(txtS2.Text)
    End Sub

    ''' <summary>
    ''' Same rules and order as txtS2_LostFocus, applied to txtExE. The handlers for txtExS,
    ''' txtPauE, txtPauS and txtPauT repeat them unchanged.
    ''' </summary>
    Private Sub txtExE_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtExE.LostFocus
        If txtExE.Text.Length = 3 And Not (Mid(txtExE.Text, 3, 1) = ":" Or Mid(txtExE.Text, 3, 1) = "+" Or Mid(txtExE.Text, 3, 1) = "-") Then
            txtExE.Text = Mid(txtExE.Text, 1, 2) + ":" + Mid(txtExE.Text, 3, 1) + "0"
        ElseIf txtExE.Text.Length = 2 Then
            txtExE.Text = Mid(txtExE.Text, 1, 2) + ":00"
        ElseIf txtExE.Text.Length = 1 Then
            txtExE.Text = "0" + Mid(txtExE.Text, 1, 1) + ":00"
        ElseIf txtExE.Text.Length = 4 And Not (Mid(txtExE.Text, 3, 1) = ":" Or Mid(txtExE.Text, 3, 1) = "+" Or Mid(txtExE.Text, 3, 1) = "-") Then
            txtExE.Text = Mid(txtExE.Text, 1, 2) + ":" + Mid(txtExE.Text, 3, 2)
        End If

        txtExE.Text = fMascaraHora(txtExE.Text)
    End Sub

    Private Sub txtExS_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtExS.LostFocus
        If txtExS.Text.Length = 3 And Not (Mid(txtExS.Text, 3, 1) = ":" Or Mid(txtExS.Text, 3, 1) = "+" Or Mid(txtExS.Text, 3, 1) = "-") Then
            txtExS.Text = Mid(txtExS.Text, 1, 2) + ":" + Mid(txtExS.Text, 3, 1) + "0"
        ElseIf txtExS.Text.Length = 2 Then
            txtExS.Text = Mid(txtExS.Text, 1, 2) + ":00"
        ElseIf txtExS.Text.Length = 1 Then
            txtExS.Text = "0" + Mid(txtExS.Text, 1, 1) + ":00"
        ElseIf txtExS.Text.Length = 4 And Not (Mid(txtExS.Text, 3, 1) = ":" Or Mid(txtExS.Text, 3, 1) = "+" Or Mid(txtExS.Text, 3, 1) = "-") Then
            txtExS.Text = Mid(txtExS.Text, 1, 2) + ":" + Mid(txtExS.Text, 3, 2)
        End If

        txtExS.Text = fMascaraHora(txtExS.Text)
    End Sub

    Private Sub txtPauE_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPauE.LostFocus
        If txtPauE.Text.Length = 3 And Not (Mid(txtPauE.Text, 3, 1) = ":" Or Mid(txtPauE.Text, 3, 1) = "+" Or Mid(txtPauE.Text, 3, 1) = "-") Then
            txtPauE.Text = Mid(txtPauE.Text, 1, 2) + ":" + Mid(txtPauE.Text, 3, 1) + "0"
        ElseIf txtPauE.Text.Length = 2 Then
            txtPauE.Text = Mid(txtPauE.Text, 1, 2) + ":00"
        ElseIf txtPauE.Text.Length = 1 Then
            txtPauE.Text = "0" + Mid(txtPauE.Text, 1, 1) + ":00"
        ElseIf txtPauE.Text.Length = 4 And Not (Mid(txtPauE.Text, 3, 1) = ":" Or Mid(txtPauE.Text, 3, 1) = "+" Or Mid(txtPauE.Text, 3, 1) = "-") Then
            txtPauE.Text = Mid(txtPauE.Text, 1, 2) + ":" + Mid(txtPauE.Text, 3, 2)
        End If

        txtPauE.Text = fMascaraHora(txtPauE.Text)
    End Sub

    Private Sub txtPauS_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPauS.LostFocus
        If txtPauS.Text.Length = 3 And Not (Mid(txtPauS.Text, 3, 1) = ":" Or Mid(txtPauS.Text, 3, 1) = "+" Or Mid(txtPauS.Text, 3, 1) = "-") Then
            txtPauS.Text = Mid(txtPauS.Text, 1, 2) + ":" + Mid(txtPauS.Text, 3, 1) + "0"
        ElseIf txtPauS.Text.Length = 2 Then
            txtPauS.Text = Mid(txtPauS.Text, 1, 2) + ":00"
        ElseIf txtPauS.Text.Length = 1 Then
            txtPauS.Text = "0" + Mid(txtPauS.Text, 1, 1) + ":00"
        ElseIf txtPauS.Text.Length = 4 And Not (Mid(txtPauS.Text, 3, 1) = ":" Or Mid(txtPauS.Text, 3, 1) = "+" Or Mid(txtPauS.Text, 3, 1) = "-") Then
            txtPauS.Text = Mid(txtPauS.Text, 1, 2) + ":" + Mid(txtPauS.Text, 3, 2)
        End If

        txtPauS.Text = fMascaraHora(txtPauS.Text)
    End Sub

    Private Sub txtPauT_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPauT.LostFocus
        If txtPauT.Text.Length = 3 And Not (Mid(txtPauT.Text, 3, 1) = ":" Or Mid(txtPauT.Text, 3, 1) = "+" Or Mid(txtPauT.Text, 3, 1) = "-") Then
            txtPauT.Text = Mid(txtPauT.Text, 1, 2) + ":" + Mid(txtPauT.Text, 3, 1) + "0"
        ElseIf txtPauT.Text.Length = 2 Then
            txtPauT.Text = Mid(txtPauT.Text, 1, 2) + ":00"
        ElseIf txtPauT.Text.Length = 1 Then
            txtPauT.Text = "0" + Mid(txtPauT.Text, 1, 1) + ":00"
        ElseIf txtPauT.Text.Length = 4 And Not (Mid(txtPauT.Text, 3, 1) = ":" Or Mid(txtPauT.Text, 3, 1) = "+" Or Mid(txtPauT.Text, 3, 1) = "-") Then
            txtPauT.Text = Mid(txtPauT.Text, 1, 2) + ":" + Mid(txtPauT.Text, 3, 2)
        End If

        txtPauT.Text = fMascaraHora(txtPauT.Text)
    End Sub

    ''' <summary>
    ''' txtEntradaTope gets the same padding and the final fMascaraHora pass as the time boxes
    ''' above.
    ''' </summary>
    Private Sub txtEntradaTope_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEntradaTope.LostFocus
        If txtEntradaTope.Text.Length = 3 And Not (Mid(txtEntradaTope.Text, 3, 1) = ":" Or Mid(txtEntradaTope.Text, 3, 1) = "+" Or Mid(txtEntradaTope.Text, 3, 1) = "-") Then
            txtEntradaTope.Text = Mid(txtEntradaTope.Text, 1, 2) + ":" + Mid(txtEntradaTope.Text, 3, 1) + "0"
        ElseIf txtEntradaTope.Text.Length = 2 Then
            txtEntradaTope.Text = Mid(txtEntradaTope.Text, 1, 2) + ":00"
        ElseIf txtEntradaTope.Text.Length = 1 Then
            txtEntradaTope.Text = "0" + Mid(txtEntradaTope.Text, 1, 1) + ":00"
        ElseIf txtEntradaTope.Text.Length = 4 And Not (Mid(txtEntradaTope.Text, 3, 1) = ":" Or Mid(txtEntradaTope.Text, 3, 1) = "+" Or Mid(txtEntradaTope.Text, 3, 1) = "-") Then
            txtEntradaTope.Text = Mid(txtEntradaTope.Text, 1, 2) + ":" + Mid(txtEntradaTope.Text, 3, 2)
        End If

        txtEntradaTope.Text = fMascaraHora(txtEntradaTope.Text)
    End Sub

    ''' <summary>
    ''' Same padding as the handlers above, but the result is never passed to fMascaraHora. For
    ''' example, "123" stays "12:30" with no further masking. txtCantidad2 and txtCantidad3 behave
    ''' the same way.
    ''' </summary>
    Private Sub txtCantidad1_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCantidad1.LostFocus
        If txtCantidad1.Text.Length = 3 And Not (Mid(txtCantidad1.Text, 3, 1) = ":" Or Mid(txtCantidad1.Text, 3, 1) = "+" Or Mid(txtCantidad1.Text, 3, 1) = "-") Then
            txtCantidad1.Text = Mid(txtCantidad1.Text, 1, 2) + ":" + Mid(txtCantidad1.Text, 3, 1) + "0"
        ElseIf txtCantidad1.Text.Length = 2 Then
            txtCantidad1.Text = Mid(txtCantidad1.Text, 1, 2) + ":00"
        ElseIf txtCantidad1.Text.Length = 1 Then
            txtCantidad1.Text = "0" + Mid(txtCantidad1.Text, 1, 1) + ":00"
        ElseIf txtCantidad1.Text.Length = 4 And Not (Mid(txtCantidad1.Text, 3, 1) = ":" Or Mid(txtCantidad1.Text, 3, 1) = "+" Or Mid(txtCantidad1.Text, 3, 1) = "-") Then
            txtCantidad1.Text = Mid(txtCantidad1.Text, 1, 2) + ":" + Mid(txtCantidad1.Text, 3, 2)
        End If
    End Sub

    Private Sub txtCantidad2_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCantidad2.LostFocus
        If txtCantidad2.Text.Length = 3 And Not (Mid(txtCantidad2.Text, 3, 1) = ":" Or Mid(txtCantidad2.Text, 3, 1) = "+" Or Mid(txtCantidad2.Text, 3, 1) = "-") Then
            txtCantidad2.Text = Mid(txtCantidad2.Text, 1, 2) + ":" + Mid(txtCantidad2.Text, 3, 1) + "0"
        ElseIf txtCantidad2.Text.Length = 2 Then
            txtCantidad2.Text = Mid(txtCantidad2.Text, 1, 2) + ":00"
        ElseIf txtCantidad2.Text.Length = 1 Then
            txtCantidad2.Text = "0" + Mid(txtCantidad2.Text, 1, 1) + ":00"
        ElseIf txtCantidad2.Text.Length = 4 And Not (Mid(txtCantidad2.Text, 3, 1) = ":" Or Mid(txtCantidad2.Text, 3, 1) = "+" Or Mid(txtCantidad2.Text, 3, 1) = "-") Then
            txtCantidad2.Text = Mid(txtCantidad2.Text, 1, 2) + ":" + Mid(txtCantidad2.Text, 3, 2)
        End If
    End Sub

    Private Sub txtCantidad3_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCantidad3.LostFocus
        If txtCantidad3.Text.Length = 3 And Not (Mid(txtCantidad3.Text, 3, 1) = ":" Or Mid(txtCantidad3.Text, 3, 1) = "+" Or Mid(txtCantidad3.Text, 3, 1) = "-") Then
            txtCantidad3.Text = Mid(txtCantidad3.Text, 1, 2) + ":" + Mid(txtCantidad3.Text, 3, 1) + "0"
        ElseIf txtCantidad3.Text.Length = 2 Then
            txtCantidad3.Text = Mid(txtCantidad3.Text, 1, 2) + ":00"
        ElseIf txtCantidad3.Text.Length = 1 Then
            txtCantidad3.Text = "0" + Mid(txtCantidad3.Text, 1, 1) + ":00"
        ElseIf txtCantidad3.Text.Length = 4 And Not (Mid(txtCantidad3.Text, 3, 1) = ":" Or Mid(txtCantidad3.Text, 3, 1) = "+" Or Mid(txtCantidad3.Text, 3, 1) = "-") Then
            txtCantidad3.Text = Mid(txtCantidad3.Text, 1, 2) + ":" + Mid(txtCantidad3.Text, 3, 2)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user retype the time held in the second column (SubItems(1)) of the focused
    ''' lvFichadas row. The InputBox is prefilled with the current value. An empty result, which is
    ''' also what Cancel returns, leaves both the row and the flags untouched.
    ''' </summary>
    Private Sub pEditarFichada()
        ' If no row is focused, FocusedItem is Nothing and reading SubItems throws
        ' NullReferenceException. The empty Catch absorbs it, so the edit is skipped with no
        ' message.
        Try
            'con esta variable cargo el nuevo valor
            Dim valorNuevo As String = InputBox("Formato de hora = hh:mm", "Modifique la hora seleccionada", lvFichadas.FocusedItem.SubItems(1).Text)
            If valorNuevo <> "" Then
                ' Unlike the text boxes, the InputBox text gets no padding first, so "830" reaches
                ' fMascaraHora exactly as typed.
                valorNuevo = fMascaraHora(valorNuevo)
                lvFichadas.FocusedItem.SubItems(1).Text = valorNuevo
                ' Both flags are set together, and only after the row text has been replaced.
                ' Nothing here ever clears them.
                oResultadoMMD.Cambio = True
                oResultadoMMD.CambioFichadas = True
            End If
        Catch ex As System.NullReferenceException
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the list opens the same edit as pEditarFichada. The row that gets edited is
    ''' whichever one is focused when this handler runs.
    ''' </summary>
    Private Sub lvFichadas_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvFichadas.DoubleClick
        Call pEditarFichada()
    End Sub

    ''' <summary>
    ''' The cmCalcular menu item does no work of its own; it only calls pCalcularResultados.
    ''' </summary>
    Private Sub CalcularToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmCalcular.Click
        Call pCalcularResultados()
    End Sub

End Class
