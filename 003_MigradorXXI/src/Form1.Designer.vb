Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtClaveDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBDdestino As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtServerDestino As System.Windows.Forms.TextBox
    Friend WithEvents rbPGdestino As System.Windows.Forms.RadioButton
    Friend WithEvents rbSQLdestino As System.Windows.Forms.RadioButton
    Friend WithEvents lvSalida As System.Windows.Forms.ListView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button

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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbAccessOrigen = New System.Windows.Forms.RadioButton()
        Me.rbSQLOrigen = New System.Windows.Forms.RadioButton()
        Me.rbPGOrigen = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBaseAccessOrigen = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtServerOrigen = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBDorigen = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUsuarioOrigen = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtClaveOrigen = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbSQLdestino = New System.Windows.Forms.RadioButton()
        Me.rbPGdestino = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtServerDestino = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBDdestino = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUsuarioDestino = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtClaveDestino = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lvSalida = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAccessOrigen)
        Me.GroupBox1.Controls.Add(Me.rbSQLOrigen)
        Me.GroupBox1.Controls.Add(Me.rbPGOrigen)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtBaseAccessOrigen)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtServerOrigen)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBDorigen)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtUsuarioOrigen)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtClaveOrigen)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 250)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Base de datos origen"
        '
        'rbAccessOrigen
        '
        Me.rbAccessOrigen.AutoSize = True
        Me.rbAccessOrigen.Checked = True
        Me.rbAccessOrigen.Location = New System.Drawing.Point(10, 22)
        Me.rbAccessOrigen.Name = "rbAccessOrigen"
        Me.rbAccessOrigen.Size = New System.Drawing.Size(70, 17)
        Me.rbAccessOrigen.TabIndex = 0
        Me.rbAccessOrigen.TabStop = True
        Me.rbAccessOrigen.Text = "Access"
        '
        'rbSQLOrigen
        '
        Me.rbSQLOrigen.AutoSize = True
        Me.rbSQLOrigen.Location = New System.Drawing.Point(90, 22)
        Me.rbSQLOrigen.Name = "rbSQLOrigen"
        Me.rbSQLOrigen.Size = New System.Drawing.Size(80, 17)
        Me.rbSQLOrigen.TabIndex = 1
        Me.rbSQLOrigen.Text = "SQL Server"
        '
        'rbPGOrigen
        '
        Me.rbPGOrigen.AutoSize = True
        Me.rbPGOrigen.Location = New System.Drawing.Point(185, 22)
        Me.rbPGOrigen.Name = "rbPGOrigen"
        Me.rbPGOrigen.Size = New System.Drawing.Size(80, 17)
        Me.rbPGOrigen.TabIndex = 2
        Me.rbPGOrigen.Text = "PostgreSQL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Archivo Access"
        '
        'txtBaseAccessOrigen
        '
        Me.txtBaseAccessOrigen.Location = New System.Drawing.Point(110, 52)
        Me.txtBaseAccessOrigen.Name = "txtBaseAccessOrigen"
        Me.txtBaseAccessOrigen.Size = New System.Drawing.Size(180, 20)
        Me.txtBaseAccessOrigen.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Servidor"
        '
        'txtServerOrigen
        '
        Me.txtServerOrigen.Location = New System.Drawing.Point(110, 82)
        Me.txtServerOrigen.Name = "txtServerOrigen"
        Me.txtServerOrigen.Size = New System.Drawing.Size(180, 20)
        Me.txtServerOrigen.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Base de datos"
        '
        'txtBDorigen
        '
        Me.txtBDorigen.Location = New System.Drawing.Point(110, 112)
        Me.txtBDorigen.Name = "txtBDorigen"
        Me.txtBDorigen.Size = New System.Drawing.Size(180, 20)
        Me.txtBDorigen.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Usuario"
        '
        'txtUsuarioOrigen
        '
        Me.txtUsuarioOrigen.Location = New System.Drawing.Point(110, 142)
        Me.txtUsuarioOrigen.Name = "txtUsuarioOrigen"
        Me.txtUsuarioOrigen.Size = New System.Drawing.Size(180, 20)
        Me.txtUsuarioOrigen.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Clave"
        '
        'txtClaveOrigen
        '
        Me.txtClaveOrigen.Location = New System.Drawing.Point(110, 172)
        Me.txtClaveOrigen.Name = "txtClaveOrigen"
        Me.txtClaveOrigen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClaveOrigen.Size = New System.Drawing.Size(180, 20)
        Me.txtClaveOrigen.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(160, 210)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 28)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Probar conexion"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbSQLdestino)
        Me.GroupBox2.Controls.Add(Me.rbPGdestino)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtServerDestino)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtBDdestino)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtUsuarioDestino)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtClaveDestino)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(324, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 250)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Base de datos destino"
        '
        'rbSQLdestino
        '
        Me.rbSQLdestino.AutoSize = True
        Me.rbSQLdestino.Checked = True
        Me.rbSQLdestino.Location = New System.Drawing.Point(10, 22)
        Me.rbSQLdestino.Name = "rbSQLdestino"
        Me.rbSQLdestino.Size = New System.Drawing.Size(80, 17)
        Me.rbSQLdestino.TabIndex = 0
        Me.rbSQLdestino.TabStop = True
        Me.rbSQLdestino.Text = "SQL Server"
        '
        'rbPGdestino
        '
        Me.rbPGdestino.AutoSize = True
        Me.rbPGdestino.Location = New System.Drawing.Point(110, 22)
        Me.rbPGdestino.Name = "rbPGdestino"
        Me.rbPGdestino.Size = New System.Drawing.Size(80, 17)
        Me.rbPGdestino.TabIndex = 1
        Me.rbPGdestino.Text = "PostgreSQL"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Servidor"
        '
        'txtServerDestino
        '
        Me.txtServerDestino.Location = New System.Drawing.Point(110, 82)
        Me.txtServerDestino.Name = "txtServerDestino"
        Me.txtServerDestino.Size = New System.Drawing.Size(180, 20)
        Me.txtServerDestino.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Base de datos"
        '
        'txtBDdestino
        '
        Me.txtBDdestino.Location = New System.Drawing.Point(110, 112)
        Me.txtBDdestino.Name = "txtBDdestino"
        Me.txtBDdestino.Size = New System.Drawing.Size(180, 20)
        Me.txtBDdestino.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Usuario"
        '
        'txtUsuarioDestino
        '
        Me.txtUsuarioDestino.Location = New System.Drawing.Point(110, 142)
        Me.txtUsuarioDestino.Name = "txtUsuarioDestino"
        Me.txtUsuarioDestino.Size = New System.Drawing.Size(180, 20)
        Me.txtUsuarioDestino.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Clave"
        '
        'txtClaveDestino
        '
        Me.txtClaveDestino.Location = New System.Drawing.Point(110, 172)
        Me.txtClaveDestino.Name = "txtClaveDestino"
        Me.txtClaveDestino.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClaveDestino.Size = New System.Drawing.Size(180, 20)
        Me.txtClaveDestino.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(160, 210)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 28)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Probar conexion"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 272)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 28)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Migrar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(494, 272)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(130, 28)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Salir"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lvSalida
        '
        Me.lvSalida.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvSalida.Location = New System.Drawing.Point(12, 310)
        Me.lvSalida.Name = "lvSalida"
        Me.lvSalida.Size = New System.Drawing.Size(612, 200)
        Me.lvSalida.TabIndex = 4
        Me.lvSalida.UseCompatibleStateImageBehavior = False
        Me.lvSalida.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Resultado de la migracion"
        Me.ColumnHeader1.Width = 590
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 522)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.lvSalida)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MigradorXXI"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
