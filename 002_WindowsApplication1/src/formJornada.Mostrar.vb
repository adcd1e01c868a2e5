' Loads the workday being edited into the form and closes the form on request. Both methods read
' the shared oJornada and oHorario objects. pMostrarJornada first calls pLimpiarControles, which
' resets every input to its blank placeholder and uses oHorario.Tipo to choose which controls are
' visible: either the weekday checkboxes or the day counter, and one of the groups grpPartida,
' grpCorrida or grpFlexible. pMostrarJornada then fills the day controls and the fields of that
' same group. It converts stored integer times with fHoraIntStr and turns concept ids into labels
' through fBuscarDescripcion on oCNX. Both methods test the same Tipo values, so the group made
' visible is the group that receives data.
Partial Public Class formJornada
    Inherits System.Windows.Forms.Form

    Private Sub pMostrarJornada()

        pLimpiarControles()

        ' Types 4, 5 and 6 store a single day number in DiaNum. The other types store a flag
        ' string in DiasStr, in which position n drives the nth checkbox from chkLunes to
        ' chkDomingo.
        If oHorario.Tipo = "4" Or oHorario.Tipo = "5" Or oHorario.Tipo = "6" Then
            Me.intDias.Value = oJornada.DiaNum
        Else
            ' Each position is checked for "1", and any other character unchecks the box. For
            ' example, "1111100" checks chkLunes through chkViernes and clears chkSabado and
            ' chkDomingo. Mid returns an empty string past the end of a short string, so missing
            ' positions leave their boxes unchecked.
            If Mid(oJornada.DiasStr, 1, 1) = "1" Then
                Me.chkLunes.Checked = True
            Else
                Me.chkLunes.Checked = False
            End If
            If Mid(oJornada.DiasStr, 2, 1) = "1" Then
                Me.chkMartes.Checked = True
            Else
                Me.chkMartes.Checked = False
            End If
            If Mid(oJornada.DiasStr, 3, 1) = "1" Then
                Me.chkMiercoles.Checked = True
            Else
                Me.chkMiercoles.Checked = False
            End If
            If Mid(oJornada.DiasStr, 4, 1) = "1" Then
                Me.chkJueves.Checked = True
            Else
                Me.chkJueves.Checked = False
            End If
            If Mid(oJornada.DiasStr, 5, 1) = "1" Then
                Me.chkViernes.Checked = True
            Else
                Me.chkViernes.Checked = False
            End If
            If Mid(oJornada.DiasStr, 6, 1) = "1" Then
                Me.chkSabado.Checked = True
            Else
                Me.chkSabado.Checked = False
            End If
            If Mid(oJornada.DiasStr, 7, 1) = "1" Then
                Me.chkDomingo.Checked = True
            Else
                Me.chkDomingo.Checked = False
            End If
        End If


        ' Types 1 and 4 use grpPartida, which holds two entry/exit pairs plus an extra-time
        ' window. Ext1 to Ext3 are concept ids rather than times.
        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            Me.txtJPE1.Text = fHoraIntStr(oJornada.E1)
            Me.txtJPE2.Text = fHoraIntStr(oJornada.E2)
            Me.txtJPS1.Text = fHoraIntStr(oJornada.S1)
            Me.txtJPS2.Text = fHoraIntStr(oJornada.S2)
            Me.txtJPExE.Text = fHoraIntStr(oJornada.ExE)
            Me.txtJPExS.Text = fHoraIntStr(oJornada.ExS)
            ' The concept id is appended to the query text. The combo shows the returned
            ' con_etiqueta label as its Text instead of selecting an item.
            Me.cbJPExtA.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext1, oCNX)
            Me.cbJPExtI.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext2, oCNX)
            Me.cbJPExtP.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext3, oCNX)
        ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            Me.txtJCE1.Text = fHoraIntStr(oJornada.E1)
            Me.txtJCS1.Text = fHoraIntStr(oJornada.S1)
            Me.txtJCPauE.Text = fHoraIntStr(oJornada.PausaE)
            Me.txtJCPauS.Text = fHoraIntStr(oJornada.PausaS)
            Me.txtJCPauTiempo.Text = fHoraIntStr(oJornada.PausaTiempo)
            Me.txtJCExtE.Text = fHoraIntStr(oJornada.ExE)
            Me.txtJCExtS.Text = fHoraIntStr(oJornada.ExS)
            Me.cbJCExtA.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext1, oCNX)
            Me.cbJCExtI.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext2, oCNX)
            Me.cbJCExtP.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Ext3, oCNX)
        ElseIf oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            ' Types 3 and 6 use grpFlexible, which holds three concept/quantity pairs. The
            ' quantities go through fHoraIntStr, so they display as time amounts.
            Me.cbJFConcepto1.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Concepto1, oCNX)
            Me.cbJFConcepto2.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Concepto2, oCNX)
            Me.cbJFConcepto3.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & oJornada.Concepto3, oCNX)
            Me.txtJFCantidad1.Text = fHoraIntStr(oJornada.Cantidad1)
            Me.txtJFCantidad2.Text = fHoraIntStr(oJornada.Cantidad2)
            Me.txtJFCantidad3.Text = fHoraIntStr(oJornada.Cantidad3)
            ' EntradaTope and EntradaMinima pass through CInt before formatting, which rounds any
            ' fractional value to the nearest integer.
            Me.txtJFEntradaTope.Text = fHoraIntStr(CInt(oJornada.EntradaTope))
            Me.txtJFEntradaMinima.Text = fHoraIntStr(CInt(oJornada.EntradaMinima))
            Me.txtCambioDia.Text = fHoraIntStr(oJornada.CambioDia)
        End If

    End Sub
    ''' <summary>
    ''' Runs before every load so that no value from a previously shown workday stays in a hidden
    ''' group. It also sets which controls are visible for the current Tipo.
    ''' </summary>
    Private Sub pLimpiarControles()

        Me.intDias.Value = 0
        Me.chkLunes.Checked = False
        Me.chkMartes.Checked = False
        Me.chkMiercoles.Checked = False
        Me.chkJueves.Checked = False
        Me.chkViernes.Checked = False
        Me.chkSabado.Checked = False
        Me.chkDomingo.Checked = False
        ' "__:__" marks a time of day that has not been set. Duration fields (txtJCPauTiempo and
        ' the txtJFCantidad boxes) reset to "00:00" instead, so they read as zero.
        Me.txtJPE1.Text = "__:__"
        Me.txtJPE2.Text = "__:__"
        Me.txtJPS1.Text = "__:__"
        Me.txtJPS2.Text = "__:__"
        Me.txtJPExE.Text = "__:__"
        Me.txtJPExS.Text = "__:__"
        Me.cbJPExtA.Text = ""
        Me.cbJPExtI.Text = ""
        Me.cbJPExtP.Text = ""
        Me.cbJPExtA.Text = ""
        Me.cbJPExtI.Text = ""
        Me.cbJPExtP.Text = ""
        Me.txtJCE1.Text = "__:__"
        Me.txtJCS1.Text = "__:__"
        Me.txtJCPauE.Text = "__:__"
        Me.txtJCPauS.Text = "__:__"
        Me.txtJCPauTiempo.Text = "00:00"
        Me.txtJCExtE.Text = "__:__"
        Me.txtJCExtS.Text = "__:__"
        Me.cbJCExtA.Text = ""
        Me.cbJCExtI.Text = ""
        Me.cbJCExtP.Text = ""
        Me.cbJFConcepto1.Text = ""
        Me.cbJFConcepto2.Text = ""
        Me.cbJFConcepto3.Text = ""
        Me.txtJFCantidad1.Text = "00:00"
        Me.txtJFCantidad2.Text = "00:00"
        Me.txtJFCantidad3.Text = "00:00"
        Me.txtJFEntradaTope.Text = "__:__"
        Me.txtJFEntradaMinima.Text = "__:__"
        Me.txtCambioDia.Text = "__:__"

        ' These tests mirror the ones in pMostrarJornada. lblTodos and lblNinguno appear and
        ' disappear together with the checkboxes.
        If oHorario.Tipo = "4" Or oHorario.Tipo = "5" Or oHorario.Tipo = "6" Then
            Me.chkLunes.Visible = False
            Me.chkMartes.Visible = False
            Me.chkMiercoles.Visible = False
            Me.chkJueves.Visible = False
            Me.chkViernes.Visible = False
            Me.chkSabado.Visible = False
            Me.chkDomingo.Visible = False
            Me.intDias.Visible = True
            Me.lblTodos.Visible = False
            Me.lblNinguno.Visible = False
        Else
            Me.chkLunes.Visible = True
            Me.chkMartes.Visible = True
            Me.chkMiercoles.Visible = True
            Me.chkJueves.Visible = True
            Me.chkViernes.Visible = True
            Me.chkSabado.Visible = True
            Me.chkDomingo.Visible = True
            Me.intDias.Visible = False
            Me.lblTodos.Visible = True
            Me.lblNinguno.Visible = True
        End If

        ' At most one group is visible at a time. Select moves focus to the first field of that
        ' group. If Tipo matches none of these values, the groups keep whatever visibility they
        ' had before.
        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            Me.grpPartida.Visible = True
            Me.txtJPE1.Select()
            Me.grpCorrida.Visible = False
            Me.grpFlexible.Visible = False
        ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            Me.grpPartida.Visible = False
            Me.grpCorrida.Visible = True
            Me.txtJCE1.Select()
            Me.grpFlexible.Visible = False
        ElseIf oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            Me.grpPartida.Visible = False
            Me.grpCorrida.Visible = False
            Me.grpFlexible.Visible = True
            Me.txtCambioDia.Select()
        End If

    End Sub
    ''' <summary>
    ''' Closes the form. Nothing in this handler writes oJornada back or saves the control values.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub

End Class
