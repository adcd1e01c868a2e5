<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDepurar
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
        Me.lblDias = New System.Windows.Forms.Label()
        Me.nudDias = New System.Windows.Forms.NumericUpDown()
        Me.btnDepurar = New System.Windows.Forms.Button()
        CType(Me.nudDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.Location = New System.Drawing.Point(12, 20)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.TabIndex = 0
        Me.lblDias.Text = "Borrar logs de mas de (dias)"
        '
        'nudDias
        '
        Me.nudDias.Location = New System.Drawing.Point(190, 17)
        Me.nudDias.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDias.Name = "nudDias"
        Me.nudDias.Size = New System.Drawing.Size(70, 20)
        Me.nudDias.TabIndex = 1
        Me.nudDias.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'btnDepurar
        '
        Me.btnDepurar.Location = New System.Drawing.Point(160, 55)
        Me.btnDepurar.Name = "btnDepurar"
        Me.btnDepurar.Size = New System.Drawing.Size(100, 28)
        Me.btnDepurar.TabIndex = 2
        Me.btnDepurar.Text = "Depurar"
        Me.btnDepurar.UseVisualStyleBackColor = True
        '
        'FormDepurar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 100)
        Me.Controls.Add(Me.lblDias)
        Me.Controls.Add(Me.nudDias)
        Me.Controls.Add(Me.btnDepurar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDepurar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mantenimiento"
        CType(Me.nudDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents nudDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDepurar As System.Windows.Forms.Button
End Class
