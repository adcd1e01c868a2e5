<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formNovedadPersonas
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
        Me.lvPersonas = New System.Windows.Forms.ListView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvPersonas
        '
        Me.lvPersonas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPersonas.CheckBoxes = True
        Me.lvPersonas.FullRowSelect = True
        Me.lvPersonas.GridLines = True
        Me.lvPersonas.Location = New System.Drawing.Point(12, 12)
        Me.lvPersonas.Name = "lvPersonas"
        Me.lvPersonas.Size = New System.Drawing.Size(360, 380)
        Me.lvPersonas.TabIndex = 0
        Me.lvPersonas.UseCompatibleStateImageBehavior = False
        Me.lvPersonas.View = System.Windows.Forms.View.Details
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Location = New System.Drawing.Point(272, 400)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(100, 28)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'formNovedadPersonas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 440)
        Me.Controls.Add(Me.lvPersonas)
        Me.Controls.Add(Me.btnAceptar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formNovedadPersonas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Personas de la novedad"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvPersonas As System.Windows.Forms.ListView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
