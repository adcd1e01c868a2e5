' Switches this form between browsing and editing a record. Starting a new record fills the fields
' with defaults, and starting an edit loads the current record. Both paths first disable every
' action control, then re-enable only the save and cancel set when the logged-in user's permission
' equals pABM. pHabilitarControles is the way back to browsing and returns focus to the list. The
' shared oRegistrador carries the operation mode and change flags that these steps reset.
Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

    Private Sub pNuevoRegistrador()

        txtID.Text = ""
        txtDescripcion.Text = ""
        txtNumero.Text = ""
        txtIP.Text = "192.168.1.230"
        txtTCP.Text = "4370"
                cbTipoComunicacion.Text = "Ethernet"

        cbSerie.Enabled = False
        cbModelo.Text = "Elija"
        cbSerie.Text = "COM1"
        cbVelocidad.Text = "115200"
        cbVelocidad.Enabled = False
        txtClave.Text = "0"
        oRegistrador.Operacion = tNEW
        ' This default path is replaced by the generated name in pHabilitarControlesEdicion,
        ' called below, when FormatoSalida is "S".
        txtArchivo.Text = My.Application.Info.DirectoryPath & "\regis.cro"
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oRegistrador.Cambio = False
        chkEsLector.Checked = False
        chkControlAsistencia.Checked = False
        iiTiempoApertura.Value = 2
    End Sub

    Private Sub pEditarRegistrador()

        ' Fields are loaded before the mode switches to tEDIT. Besides Cambio, this path also
        ' clears CambioClave and cambioTipoAcceso.
        pMostrarRegistrador()
        oRegistrador.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oRegistrador.Cambio = False
        oRegistrador.CambioClave = False
        oRegistrador.cambioTipoAcceso = False

    End Sub

    Private Sub pHabilitarControlesEdicion()

        ' Without pABM nothing is re-enabled, so after pInhabilitarControles the form has no save
        ' or cancel action.
        If oUsuarioLogueado.PermisoRegistradores = pABM Then
            panelDatos.Enabled = True

            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmCancelar.Enabled = True
            tsmGrabar.Enabled = True
            cmGrabar.Enabled = True
            cmCancelar.Enabled = True


            ' The generated name overrides any path already in the box and locks it.
            If oComunicacionCFG.FormatoSalida = "S" Then
                ' "HHmmss" is a 24-hour clock, so 14:05:09 gives "140509".
                txtArchivo.Text = "\AR_2011_" & Format(Now, "yyyyMMdd") & "_" & _
                Format(Now, "HHmmss") & ".txt"
                txtArchivo.Enabled = False
            End If
        End If
    End Sub

    Private Sub pHabilitarControles()

        If oUsuarioLogueado.PermisoRegistradores = pABM Then


            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True
            cmBorrar.Enabled = True
            cmNuevo.Enabled = True
            cmEditar.Enabled = True

            ' For Modelo "3", "4", "5" or "6" these device actions stay disabled from
            ' pInhabilitarControles. btnMasOperaciones below is enabled for every model.
            If Not (oRegistrador.Modelo = "4" _
                                                   Or oRegistrador.Modelo = "5" _
                                                   Or oRegistrador.Modelo = "3" _
                                                   Or oRegistrador.Modelo = "6") Then

                cmAdministradores.Enabled = True
                cmFechaHora.Enabled = True
                tsmAdministradores.Enabled = True
                tsmFechaHora.Enabled = True
                btnAdministradores.Enabled = True
                btnFechaHora.Enabled = True
                btnConexion.Enabled = True
                tsmConexion.Enabled = True
            End If


            btnMasOperaciones.Enabled = True
        End If

        ' Re-enabled whatever the permission, undoing the lock set during editing.
        txtArchivo.Enabled = True
        lvRegistradores.Select()
    End Sub
    ''' <summary>
    ''' Covers the buttons, toolbar items and context-menu items alike. None of the methods here
    ''' re-enable txtID.
    ''' </summary>
    Private Sub pInhabilitarControles()

        txtID.Enabled = False
        panelDatos.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmCancelar.Enabled = False
        tsmGrabar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmNuevo.Enabled = False
        cmGrabar.Enabled = False
        cmCancelar.Enabled = False
        cmEditar.Enabled = False

        cmAdministradores.Enabled = False
        cmFechaHora.Enabled = False
        tsmAdministradores.Enabled = False
        tsmFechaHora.Enabled = False
        btnAdministradores.Enabled = False
        btnFechaHora.Enabled = False
        btnConexion.Enabled = False
        tsmConexion.Enabled = False
        btnMasOperaciones.Enabled = False


    End Sub

End Class
