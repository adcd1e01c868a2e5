' Lists the DirectShow video input devices, opens the one whose name matches
' oSistemaCFG.camaraScanner, and shows its frames in pbScanner. Frames arrive on the capture
' thread and are copied and passed to the UI thread, where the newest one is kept in IMAGEN.
' timerBegin keeps decoding IMAGEN with ZXing. Once the decoded text is longer than 30 characters,
' capture stops and the "@"-separated fields fill the labels. The person is then looked up by
' document number, which drives FormAccesosGestionVisitas into edit, search or new-person mode.
' Closing the form stops the camera and clears the labels.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports ZXing
Public Class formCamaraScanner
#Region "VARIABLES"
    ''' <summary>
    ''' Holds the enumerated devices in the same order they were added to cbCamaras, so an index
    ''' into one is an index into the other.
    ''' </summary>
    Private scnFUENTES As FilterInfoCollection
    ''' <summary>
    ''' Stays Nothing when no camera name is saved or none matches; later calls on it then throw
    ''' inside the empty Try blocks.
    ''' </summary>
    Private WithEvents scnFUENTE As VideoCaptureDevice
    ''' <summary>
    ''' Latest frame shown in pbScanner; the form disposes each frame once it has been replaced.
    ''' </summary>
    Private IMAGEN As Bitmap
    ''' <summary>
    ''' Stays Nothing until the assignment before the timer starts, which matters because the timer
    ''' reads texto.Length.
    ''' </summary>
    Private texto As String
#End Region
#Region "FUNCIONES"

    Private Sub formCamaraScanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVencido.Visible = False
        chkAjustarImagen.Checked = True
        'carga las camaras.

        cbCamaras.Items.Clear()
        scnFUENTES = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        If scnFUENTES.Count > 0 Then
            For i As Integer = 0 To scnFUENTES.Count - 1
                cbCamaras.Items.Add(scnFUENTES(i).Name.ToString())
            Next
        End If
        Dim indice As Integer
        ' The camera is opened only when a name is saved; with an empty setting the combo is
        ' filled but nothing starts.
        If oSistemaCFG.camaraScanner.Length > 0 Then
            cbCamaras.Text = oSistemaCFG.camaraScanner
            indice = -1
            Label1.Text = Nothing
            ' With duplicate device names the last match wins.
            For i As Integer = 0 To scnFUENTES.Count - 1
                If scnFUENTES(i).Name.ToString() = cbCamaras.Text Then
                    indice = i
                End If
            Next
            If indice >= 0 Then
                scnFUENTE = New VideoCaptureDevice(scnFUENTES.Item(indice).MonikerString)
                AddHandler scnFUENTE.NewFrame, AddressOf video_nuevoFrame1
                ' Reset before the timer is enabled so the first tick sees an empty string rather
                ' than Nothing.
                texto = ""
                scnFUENTE.Start()
                timerBegin.Enabled = True
                btnScanner.Enabled = False
            Else
                MessageBox.Show("no se encontro la camara. Verifique.")
            End If
        End If
    End Sub
    Private Sub video_nuevoFrame1(ByVal sender As System.Object, ByVal eventargs As NewFrameEventArgs)
        ' The frame bitmap belongs to the capture source, so a copy is made before handing it to
        ' the UI thread; BeginInvoke does not block the capture thread.
        Dim cuadro As Bitmap = CType(eventargs.Frame.Clone, Bitmap)
        Me.BeginInvoke(New Action(Of Bitmap)(AddressOf pMostrarFrame), cuadro)
    End Sub

    Private Sub pMostrarFrame(ByVal cuadro As Bitmap)
        ' The new frame is assigned before the old one is disposed, so the picture box never holds
        ' a disposed bitmap.
        Dim anterior As Bitmap = IMAGEN
        IMAGEN = cuadro
        pbScanner.Image = IMAGEN
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub

    Private Sub timerBegin_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerBegin.Tick
        Try
            Dim escaneo As New ZXing.BarcodeReader()
            ' Decode returns Nothing when no code is found, or before the first frame; ToString
            ' then throws, and texto keeps its previous value.
            texto = escaneo.Decode(IMAGEN).ToString
        Catch ex As Exception
        End Try

        ' Shorter decoded text is ignored and the timer keeps scanning.
        If texto.Length > 30 Then
            Try
                timerBegin.Enabled = False
                scnFUENTE.SignalToStop()
                btnScanner.Enabled = True
            Catch ex As Exception
            End Try
            Dim lineas As String()
            lineas = Split(texto, "@")

            Dim fechaActual As Date
            ' Over 12 fields uses one layout, for example document at index 1 and expiry at 12.
            ' Eight to 12 fields uses a sequential layout with no expiry, so fechaActual is set to
            ' tomorrow and the card counts as valid. Seven or fewer keeps the old labels, and
            ' fechaActual stays at the earliest date, so the card shows as expired.
            If lineas.Count > 12 Then
                lblTramite.Text = lineas(10)
                lblApellido.Text = lineas(4)
                lblNombre.Text = lineas(5)
                lblSexo.Text = lineas(8)
                lblDoc.Text = lineas(1)
                lblEjemplar.Text = lineas(2)
                lblNacimiento.Text = lineas(7)
                lblEmision.Text = lineas(9)
                lblVencimiento.Text = lineas(12)
                lblNacionalidad.Text = lineas(6)
                ' This String to Date conversion follows the current culture; text that does not
                ' parse leaves the earliest date.
                Date.TryParse(lineas(12), fechaActual)
            ElseIf lineas.Count > 7 Then
                lblTramite.Text = lineas(0)
                lblApellido.Text = lineas(1)
                lblNombre.Text = lineas(2)
                lblSexo.Text = lineas(3)
                lblDoc.Text = lineas(4)
                lblEjemplar.Text = lineas(5)
                lblNacimiento.Text = lineas(6)
                lblEmision.Text = lineas(7)
                fechaActual = Now
                fechaActual = fechaActual.AddDays(1)
            End If
            ' IDPersona above 0 with type 2 goes to edit, types 0 and 1 go to search, and a
            ' negative ID starts a new visitor. An ID of exactly 0 matches no branch.
            oPersona = fBuscarPersonaLegajo(lblDoc.Text, oCNX)
            If oPersona.IDPersona > 0 And oPersona.TipoPersona = 2 Then
                btnOperacion.Text = "la visita existe. EDITAR"
                FormAccesosGestionVisitas.cbBuscarPor.Text = "Documento"
                FormAccesosGestionVisitas.txtBuscar.Text = lblDoc.Text
                FormAccesosGestionVisitas.pBuscarPersonas()
                FormAccesosGestionVisitas.pSeleccionarpersona(False)
                FormAccesosGestionVisitas.pMostrarPersona()
                FormAccesosGestionVisitas.pEditarPersona()

            ElseIf oPersona.IDPersona > 0 And (oPersona.TipoPersona = 0 Or oPersona.TipoPersona = 1) Then
                btnOperacion.Text = "El empleado/permanente existe. BUSCAR"
                FormAccesosGestionVisitas.txtBuscar.Text = lblDoc.Text
                FormAccesosGestionVisitas.cbBuscarPor.Text = "Documento"
                If FormAccesosGestionVisitas.lblEmpleadosVisitas.Text = "Ver Empleados" Then FormAccesosGestionVisitas.lblEmpleadosVisitas.Text = "Ver Visitas"
                FormAccesosGestionVisitas.pBuscarPersonas()
                FormAccesosGestionVisitas.pLimpiarControles()
                FormAccesosGestionVisitas.pSeleccionarpersona(False)
            ElseIf oPersona.IDPersona < 0 Then
                btnOperacion.Text = "La persona no existe. ALTA VISITA"
                FormAccesosGestionVisitas.pNuevaPersona()
                FormAccesosGestionVisitas.txtApellido.Text = lblApellido.Text
                FormAccesosGestionVisitas.txtNombre.Text = lblNombre.Text
                FormAccesosGestionVisitas.txtLegajo.Text = lblDoc.Text
            End If
            ' A parsed expiry date of today or earlier turns the document red and shows
            ' lblVencido.
            If fechaActual > Now Then
                lblVencido.Visible = False
            Else
                lblDoc.ForeColor = Color.Red
                lblVencido.Visible = True
            End If

        End If

    End Sub

    Private Sub btnScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanner.Click

    End Sub

    Private Sub chkAjustarImagen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAjustarImagen.CheckedChanged
        ' Stretch fits the whole frame into the box; Normal shows it at native size from the
        ' top-left.
        If chkAjustarImagen.Checked = True Then
            pbScanner.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            pbScanner.SizeMode = PictureBoxSizeMode.Normal
        End If
    End Sub

    Private Sub formCamaraScanner_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' The handler is removed first so no further frames are queued to the closing form;
            ' WaitForStop blocks until the capture thread ends.
            RemoveHandler scnFUENTE.NewFrame, AddressOf video_nuevoFrame1
            scnFUENTE.SignalToStop()
            scnFUENTE.WaitForStop()
        Catch ex As Exception
        End Try
        Try
            lblDoc.Text = Nothing
            lblApellido.Text = Nothing
            lblNombre.Text = Nothing
            lblEjemplar.Text = Nothing
            lblEmision.Text = Nothing
            lblNacimiento.Text = Nothing
            lblNacionalidad.Text = Nothing
            lblSexo.Text = Nothing
            lblTramite.Text = Nothing
            lblVencimiento.Text = Nothing
            btnOperacion.Text = "Cerrar"
            timerBegin.Enabled = False
            pbScanner.Image = Nothing
            IMAGEN = Nothing

        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub btnOperacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOperacion.Click
        ' The timer stops before the camera so no decode runs on a stale frame; Close then raises
        ' Closing, which waits for the capture to end.
        timerBegin.Enabled = False
        Try
            scnFUENTE.SignalToStop()
        Catch ex As Exception
        End Try

        lblDoc.Text = Nothing
        lblApellido.Text = Nothing
        lblNombre.Text = Nothing
        lblEjemplar.Text = Nothing
        lblEmision.Text = Nothing
        lblNacimiento.Text = Nothing
        lblNacionalidad.Text = Nothing
        lblSexo.Text = Nothing
        lblTramite.Text = Nothing
        lblVencimiento.Text = Nothing
        btnOperacion.Text = ""
        Me.Close()
    End Sub
End Class
