Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports WindowsApplication1

' The program's start: My.Application makes frmPrincipal its main form, whose Load reads info.cfg
' beside the program (the PostgreSQL database asistencia), connects and, with no licence key,
' sets the window up as the communication-only edition waiting at the login panel. Run under
' xvfb-run.
Public Class InicioTests

    <Fact>
    Public Sub ArrancaEnLaEdicionDeComunicacionEsperandoElIngreso()
        Dim app As New Global.WindowsApplication1.My.MyApplication
        GetType(Global.WindowsApplication1.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim f As frmPrincipal = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), frmPrincipal)

        f.Show()
        Application.DoEvents()
        Try
            Assert.Equal("Opcom XXI", General.sPRODUCTO)
            Assert.Equal(ConnectionState.Open, General.oCNX.State)
            Assert.True(f.panelLogin.Visible)
            Assert.False(f.panelSistemaCFG.Visible)
            Assert.True(f.ebgCOM.Visible)
            Assert.False(f.ebgASIS.Visible)
            Assert.False(f.btnComunicacionCfg.Enabled)
            Assert.False(f.btnAutomatizarReportes.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    ' The settings read from info.cfg keep a password that holds "=" whole, as the System
    ' settings panel writes it.
    <Fact>
    Public Sub LasClavesConIgualSeLeenEnteras()
        Dim info As String = IO.Path.Combine(Bases.Carpeta, "info.cfg")
        Dim original As String = IO.File.ReadAllText(info)
        Try
            IO.File.WriteAllText(info, original.Replace("passCC=" & vbLf, "passCC=ab=c" & vbLf).Replace("ClaveBD=asistencia", "ClaveBD=cl=ve="))
            General.pInicializarAplicacion()
            Assert.Equal("ab=c", General.oSistemaCFG.passCC)
            Assert.Equal("cl=ve=", General.oSistemaCFG.claveBD)
            Assert.Equal("asistencia", General.oSistemaCFG.nombreBD)
        Finally
            IO.File.WriteAllText(info, original)
            General.pInicializarAplicacion()
        End Try
    End Sub

End Class
