<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRptFichaInfPausa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crFichaInfPausaViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.crFichaInfPausas1 = New WindowsApplication1.crFichaInfPausas()
        Me.SuspendLayout()
        '
        'crFichaInfPausaViewer
        '
        Me.crFichaInfPausaViewer.ActiveViewIndex = 0
        Me.crFichaInfPausaViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crFichaInfPausaViewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.crFichaInfPausaViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crFichaInfPausaViewer.Location = New System.Drawing.Point(0, 0)
        Me.crFichaInfPausaViewer.Name = "crFichaInfPausaViewer"
        Me.crFichaInfPausaViewer.ReportSource = Me.crFichaInfPausas1
        Me.crFichaInfPausaViewer.Size = New System.Drawing.Size(699, 358)
        Me.crFichaInfPausaViewer.TabIndex = 0
        '
        'FormRptFichaInfPausa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 358)
        Me.Controls.Add(Me.crFichaInfPausaViewer)
        Me.Name = "FormRptFichaInfPausa"
        Me.Text = "Ficha individual con detalle diario de pausas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents crFichaInfPausaViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents crFichaInfPausas1 As WindowsApplication1.crFichaInfPausas
End Class
