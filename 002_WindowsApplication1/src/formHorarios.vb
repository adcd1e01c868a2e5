' Lists schedules from the horarios table and keeps the chosen one in the shared oHorario object.
' On load, the combo boxes are filled and the schedule-type choices depend on sPRODUCTO. The list
' is then loaded and one row is copied into oHorario. oHorario is left in view mode with no
' pending change. The click handlers pass new, save and delete work to pNuevoHorario,
' pGrabarHorario and pBorrarHorario.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Public Class formHorarios
    Inherits System.Windows.Forms.Form

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub formHorarios_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Descripcion")
        cbBuscar.Items.Add("Codigo")
        cbBuscar.Items.Add("ID")
        cbBuscar.Text = "Descripcion"

        cbTipo.Items.Clear()
        ' "F22 Net" and "F22net / Chekin XXI" get only the two flexible types. Every other product
        ' gets six, with the split and continuous types listed first.
        If Not (sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI") Then
            cbTipo.Items.Add("F.Partido")
            cbTipo.Items.Add("R.Partido")
            cbTipo.Items.Add("F.Corrido")
            cbTipo.Items.Add("R.Corrido")
        End If
        cbTipo.Items.Add("R.Flexible")
        cbTipo.Items.Add("F.Flexible")

        cbPausaDescontar.Items.Clear()
        cbPausaDescontar.Items.Add("Teorica")
        cbPausaDescontar.Items.Add("Real")
        cbPausaDescontar.Items.Add("No descontar")

        cbCalculo.Items.Clear()
        cbCalculo.Items.Add("Parcial")
        cbCalculo.Items.Add("Total")

        Dim sSQL As String
        ' For "F22 Net", only rows whose hor_tipo is '3' or '6' are listed.
        If sPRODUCTO = "F22 Net" Then        'CAMBIO CLIENTE 18/02/2014
            sSQL = "SELECT * FROM horarios WHERE hor_tipo in ('3','6') ORDER BY hor_descripcion"
        Else
            sSQL = "SELECT * FROM horarios ORDER BY hor_descripcion"
        End If

        General.pCargarHorarios(sSQL, lvHorarios)
        ' Passing True takes the focused row, so oHorario holds that row's fields before it is
        ' shown.
        pSeleccionarHorario(True)
        If lvHorarios.Items.Count > 0 Then
            pMostrarHorario()
        Else
            ' With an empty list, "F22 Net", "Asis XXI" and "Asis WP" get a preset type, and other
            ' products leave cbTipo as it is.
            If sPRODUCTO = "F22 Net" Then     'CAMBIO CLIENTE 18/02/2014
                cbTipo.Text = "F.Flexible"
            ElseIf sPRODUCTO = "Asis XXI" Or sPRODUCTO = "Asis WP" Then
                cbTipo.Text = "F.Corrido"
            End If

        End If

        pInhabilitarControles()
        pHabilitarControles()

        oHorario.Operacion = tVIEW
        oHorario.Cambio = False

    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs)
        pNuevoHorario()
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pGrabarHorario(True)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pBorrarHorario()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles tsmNuevoH.Click
        pNuevoHorario()
    End Sub

    ''' <summary>
    ''' Copies columns 0 to 3 (ID, code, description, type) of one row into oHorario. On an empty
    ''' list it does nothing.
    ''' </summary>
    Private Sub pSeleccionarHorario(ByVal bItmFocused As Boolean)

        Dim lNunItem As Integer = 0
        Dim i As Integer

        If lvHorarios.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    ' With no focused row, FocusedItem is Nothing and the call throws. The error
                    ' is swallowed, and row 0 is used.
                    lNunItem = lvHorarios.FocusedItem.Index
                Catch
                End Try
            Else
                For i = 0 To lvHorarios.Items.Count - 1
                    ' Matches by ID and selects the match; if several rows match, the last one
                    ' wins. With no match, row 0 is copied but not selected.
                    If oHorario.idHorario = lvHorarios.Items.Item(i).Text Then
                        lNunItem = lvHorarios.Items.Item(i).Index
                        lvHorarios.Items(i).Selected = True
                    End If
                Next
            End If

            oHorario.idHorario = lvHorarios.Items.Item(lNunItem).Text
            oHorario.Codigo = lvHorarios.Items.Item(lNunItem).SubItems(1).Text
            oHorario.Descripcion = lvHorarios.Items.Item(lNunItem).SubItems(2).Text
            oHorario.Tipo = lvHorarios.Items.Item(lNunItem).SubItems(3).Text
        End If

    End Sub

End Class
