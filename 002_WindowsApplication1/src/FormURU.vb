' Enrolls fingerprints for the person held in General.oPersona using the uru fingerprint control.
' Load starts the engine and fills the labels and the finger list. Enrolar checks the
' ten-fingerprint limit and that a finger is chosen, sets bEnrolando and iVeces, and calls
' BeginEnroll. While enrolling, the finger and image events count down presses and prompt the
' user, and OnEnroll offers to save the resulting template. A saved template is inserted into the
' huellas table over the shared oCNX connection, and then the person's fingerprint lists are
' reloaded and the labels refreshed.
Imports WindowsApplication1.Funciones
Imports WindowsApplication1.General
Imports System.Drawing.Graphics
Imports System.Data.OleDb
Imports ADODB

Public Class FormURU
    ''' <summary>
    ''' Presses still expected in the current enrollment. It is set to 3 by Enrolar and lowered once
    ''' for each image received while enrolling.
    ''' </summary>
    Public iVeces As Integer
    ''' <summary>
    ''' True from BeginEnroll until OnEnroll fires. It decides whether image events change the
    ''' prompts and the press count.
    ''' </summary>
    Public bEnrolando As Boolean

    Private Sub FormURU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'load our sdk
        Dim iLoadFP As Integer
        'initial FP Engine
        Try
            ' A result of 0 continues. A result of 1, 2 or any other value shows a message, ends
            ' the engine and closes the form.
            iLoadFP = uru.InitEngine()
        Catch ex As Exception
            MessageBox.Show("Error al inicializar el dispositivo URU. Error: " & ex.Message & ". Es posible que falte instalar el driver", "Inicializando URU", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            ' Close does not stop this method, so Exit Sub keeps the code below from reading an
            ' unset result.
            Exit Sub
        End Try

        If iLoadFP = 0 Then
            'load success
            Me.lblStatus.Text = "Haga clic en Enrolar y apoye el dedo 3 veces. Siga las intrucciones"
            ' The radio button and the engine version are set together so the title and the
            ' selected algorithm agree from the start.
            rbAlgoritmo10.Checked = True
            uru.FPEngineVersion = "10"
            Me.Text = "Dispositivo URU inicializado. Version: " & uru.FPEngineVersion
            lblPersona.Text = General.oPersona.Apellido & ", " & General.oPersona.Nombre
            lblidFichada.Text = General.oPersona.IDEnroll
            lblHuellas.Text = General.oPersona.Huellas.Count
            lblDedosEnrolados.Text = ""
            lblDedosEnrolados.Text = fDedosEnrolados(General.oPersona.Huellas)
            ' An empty result means no fingers are enrolled, so a message is shown instead.
            If lblDedosEnrolados.Text.Length = 0 Then
                lblDedosEnrolados.Text = "No hay dedos enrolados."
            End If
            pDedosNoEnrolados(General.oPersona.Huellas, cbDedos)
            ' Clearing the selection makes Enrolar refuse to start until a finger is picked.
            Me.cbDedos.Text = ""
        ElseIf iLoadFP = 1 Then
            MessageBox.Show("Problemas con el driver del dispositivo URU. Verifique que este instalado", "Rutina FormURU.Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
            uru.EndEngine()
            Me.Close()
        ElseIf iLoadFP = 2 Then
            MessageBox.Show("No esta conectado el dispositivo URU.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Error)
            uru.EndEngine()
            Me.Close()
        Else
            MessageBox.Show("No se pudo inicializar el dispositivo URU.", "Verique dispositivo URU", MessageBoxButtons.OK, MessageBoxIcon.Error)
            uru.EndEngine()
            Me.Close()
        End If
    End Sub
    Private Sub btnEnrolar_Click(sender As Object, e As EventArgs) Handles btnEnrolar.Click
        ' The limit counts only the Huellas list, which is one of the three lists reloaded after a
        ' save.
        If General.oPersona.Huellas.Count < 10 Then
            If Me.cbDedos.Text = "" Then
                MessageBox.Show("Debe elegir el dedo que va a enrolar")
                Me.cbDedos.Select()
                Exit Sub
            End If

            Me.iVeces = 3
            Me.bEnrolando = True
            Me.lblStatus.Text = "ENROLANDO ....  Apoye el dedo en el dispositivo"
            Me.uru.BeginEnroll()
        Else
            MessageBox.Show("La persona ya tiene 10 huellas enroladas. Si desea volver a enrolar, limpie las huellas y vuelva a enrolar", "No se puede enrolar mas de 10 huellas.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        uru.EndEngine()
        Me.Close()
    End Sub
    Private Sub rbAlgoritmo9_CheckedChanged(sender As Object, e As EventArgs) Handles rbAlgoritmo9.CheckedChanged
        If rbAlgoritmo9.Checked Then
            uru.FPEngineVersion = "9"
            Me.Text = "Dispositivo URU inicializado. Version: " & uru.FPEngineVersion
        End If
    End Sub
    Private Sub rbAlgoritmo10_CheckedChanged(sender As Object, e As EventArgs) Handles rbAlgoritmo10.CheckedChanged
        If rbAlgoritmo10.Checked Then
            uru.FPEngineVersion = "10"
            Me.Text = "Dispositivo URU inicializado. Version: " & uru.FPEngineVersion
        End If
    End Sub
    Private Sub uru_OnFingerTouching(sender As Object, e As EventArgs) Handles uru.OnFingerTouching
        Me.lblImage.Visible = True
    End Sub

    Private Sub uru_OnFingerLeaving(sender As Object, e As EventArgs) Handles uru.OnFingerLeaving
        Dim i As Integer = 0
        ' Pumps messages 150001 times so the fingerprint image stays visible for a moment before
        ' it is hidden.
        Do While i <= 150000
            My.Application.DoEvents()
            i = i + 1
        Loop
        lblImage.Visible = False
        ' After the third image iVeces is 0, so no further press is requested.
        If Me.bEnrolando And iVeces > 0 Then
            Me.lblStatus.Text = "Apoye el dedo una vez mas"
        End If
    End Sub

    Private Sub uru_OnImageReceived(sender As Object, e As AxZKFPEngXControl.IZKFPEngXEvents_OnImageReceivedEvent) Handles uru.OnImageReceived
        Dim x As Long = &H1
        Dim y As Long = &H1
        Dim g As System.Drawing.Graphics = lblImage.CreateGraphics
        ' The device context handle is passed to the control as a 64-bit number so it can draw
        ' directly on the label.
        Dim dc As Long = g.GetHdc.ToInt64
        If Me.bEnrolando Then
            uru.PrintImageEllipseAt(dc, x, y, 120, 150, CUInt(System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)))
            Me.lblStatus.Text = "Levante el dedo."
            ' Example: starting from 3, the third image brings this to 0, which stops the "once
            ' more" prompt in OnFingerLeaving.
            iVeces -= 1
        Else
            uru.PrintImageEllipseAt(dc, x, y, 120, 150, CUInt(System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)))
        End If
        ' The handle is released before Dispose because GDI+ keeps the Graphics object locked
        ' while its HDC is held.
        g.ReleaseHdc()
        g.Dispose()
    End Sub

    Private Sub uru_OnEnroll(sender As Object, e As AxZKFPEngXControl.IZKFPEngXEvents_OnEnrollEvent) Handles uru.OnEnroll

        Dim cmd As New OleDbCommand
        Dim aTemplate As Object
        Dim sTemplate As String = ""
        Dim nIndiceDedo As Integer
        Dim bGrabarHuella As Boolean

        ' The finger is read before the result check because a successful save clears the combo
        ' text.
        nIndiceDedo = fIndiceDedo(cbDedos.Text)

        If e.actionResult = False Then
            MsgBox("No se ha podido registrar la huella, por favor repita la operacion nuevamente.", vbExclamation + vbOKOnly, "Error de enrolamiento")
        Else
            aTemplate = e.aTemplate
            Dim sTemp1 As Object = uru.GetTemplate
            ' The EncodeTemplate output is only displayed. sTemplate is then overwritten by
            ' GetTemplateAsString, and that second value is what gets stored.
            uru.EncodeTemplate(aTemplate, sTemplate)
            lblTemplate.Text = sTemplate
            sTemplate = uru.GetTemplateAsString
            lblTemplate1.Text = sTemplate

            If MsgBox("Se ha registrado correctamente la huella. Desea grabarla definitivamente?.", vbOKCancel + vbInformation, "Exito de registracion") = vbOK Then
                bGrabarHuella = True
            End If
        End If
        ' This is reset whether or not enrollment succeeded, so later images are only drawn.
        Me.bEnrolando = False

        If bGrabarHuella Then
            Try
                cmd.Connection = oCNX
                ' oCNX is shared and opened here on demand; it is not closed afterwards.
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                ' OleDb binds the ? placeholders by position, so the AddWithValue calls must stay
                ' in column order; their names are ignored.
                cmd.CommandText = "insert into huellas (idPersona,hue_dedo,hue_tmp) values (?,?,?)"
                cmd.Parameters.AddWithValue("@idPersona", General.oPersona.IDPersona)
                cmd.Parameters.AddWithValue("@hue_dedo", nIndiceDedo.ToString)
                cmd.Parameters.AddWithValue("@hue_tmp", sTemplate)
                If cmd.ExecuteNonQuery > 0 Then
                    MessageBox.Show("se ha grabado la huella correctamente.")
                    ' All three lists are reloaded, and the strings ZK, FC and FPVL select which
                    ' list each call fetches.
                    General.oPersona.Huellas = General.fBuscarHuellas(General.oPersona.IDPersona, "ZK", General.oCNX)
                    General.oPersona.huellasFC = General.fBuscarHuellas(General.oPersona.IDPersona, "FC", General.oCNX)
                    General.oPersona.huellasFPVL = General.fBuscarHuellas(General.oPersona.IDPersona, "FPVL", General.oCNX)
                End If
                ' This runs even when no row was inserted, so the labels reflect whatever lists
                ' are current.
                Me.lblHuellas.Text = oPersona.Huellas.Count
                Me.lblDedosEnrolados.Text = ""
                Me.lblDedosEnrolados.Text = fDedosEnrolados(General.oPersona.Huellas)
                pDedosNoEnrolados(General.oPersona.Huellas, cbDedos)
                Me.cbDedos.Text = ""
            Catch ex As Exception
                ' Any failure while opening, inserting or reloading ends up here, and the SQL text
                ' is shown with the error.
                MessageBox.Show("Error: " & ex.Message & ". cmd: " & cmd.CommandText, "Se ha producido un error en la rutina uru.OnEnroll", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
        ' This is shown after failed, cancelled and saved enrollments alike.
        Me.lblStatus.Text = "Fin de registracion de huella. Para registrar otra, seleccione el dedo y haga clic en Enrolar"

    End Sub

    Private Sub uru_OnCapture(sender As Object, e As AxZKFPEngXControl.IZKFPEngXEvents_OnCaptureEvent) Handles uru.OnCapture

    End Sub
End Class
