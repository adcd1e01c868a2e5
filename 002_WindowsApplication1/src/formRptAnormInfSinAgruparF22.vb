' Declares an empty public class, importing the Windows Forms and Crystal Reports namespaces.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class formRptAnormInfSinAgruparF22

End Class
