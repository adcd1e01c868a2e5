<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formResultado
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvResultado = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lvResultado
        '
        Me.lvResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvResultado.FullRowSelect = True
        Me.lvResultado.Name = "lvResultado"
        Me.lvResultado.TabIndex = 0
        Me.lvResultado.UseCompatibleStateImageBehavior = False
        Me.lvResultado.View = System.Windows.Forms.View.List
        '
        'formResultado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 460)
        Me.Controls.Add(Me.lvResultado)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formResultado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prueba de conexion"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvResultado As System.Windows.Forms.ListView
End Class
