Partial Class fr_Principal
    Inherits System.Windows.Forms.Form

    Friend WithEvents tmr_TimeOut As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents pic_ImagenAgente As System.Windows.Forms.PictureBox
    Friend WithEvents Consola As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents pnl_PanelLateral As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xpl_Informacion As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents txt_InfoBD As System.Windows.Forms.Label
    Friend WithEvents txt_InfoEstado As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xpl_Agente As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents lnk_Salir As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_Config As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_IniDet As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_Ocultar As System.Windows.Forms.LinkLabel
    Friend WithEvents nfy_Agente As System.Windows.Forms.NotifyIcon
    Friend WithEvents img_Estado As System.Windows.Forms.PictureBox
    Friend WithEvents iml_Estado As System.Windows.Forms.ImageList
    Friend WithEvents dlg_AbrirBD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnu_Agente As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_Iniciar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Detener As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Mostrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Salir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents iml_NfyIcon As System.Windows.Forms.ImageList
    Friend WithEvents icn_AgIniciado As System.Windows.Forms.NotifyIcon
    Friend WithEvents icn_AgDetenido As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmr_Pausa As System.Windows.Forms.Timer
    Friend WithEvents ExplorerBar1 As DevComponents.DotNetBar.ExplorerBar
    Friend WithEvents ebGrupoOpcom As DevComponents.DotNetBar.ExplorerBarGroupItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cbChekines As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents btnINI As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnBorrar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents btnRESET As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents btnAltaTarjeta As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents txtTarjeta As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
End Class
