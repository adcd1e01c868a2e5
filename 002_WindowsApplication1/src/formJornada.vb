' Prepares a form for adding or editing a jornada of the current horario, using state held in
' General. On load it fills nine combo boxes from one shared query, shows the horario's code and
' description, and then picks edit or add mode from General.oJornada.Operacion.
Partial Public Class formJornada
    Inherits System.Windows.Forms.Form

    Private Sub LabelX1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBoxX1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub formJornada_Load(sender As [Object], e As EventArgs) Handles MyBase.Load

        ' Each of the nine combos gets the same list: labels of concepts with con_tipo 'H' and
        ' con_seleccionable 'S', sorted by label, all read through the shared connection
        ' General.oCNX.
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJPExtA, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJPExtI, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJPExtP, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJCExtA, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJCExtI, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJCExtP, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJFConcepto1, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJFConcepto2, General.oCNX)
        General.pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbJFConcepto3, General.oCNX)

        ' The header labels come from General.oHorario, so it must be set before this form loads.
        lblCodigo.Text = General.oHorario.Codigo
        lblDescripcion.Text = General.oHorario.Descripcion

        ' Only tEDIT loads the existing jornada into the controls; any other Operacion value is
        ' treated as an add and clears them.
        If General.oJornada.Operacion = tEDIT Then
            lblOperacion.Text = "EDICION"
            Me.Text = "Edicion de Jornada"
            pMostrarJornada()
        Else
            lblOperacion.Text = "ALTA"
            Me.Text = "Alta de Jornada"
            pLimpiarControles()
        End If

        ' This is reset last, so the form opens marked unchanged whatever filling the controls did
        ' to the flag.
        General.oJornada.Cambio = False

    End Sub

End Class
