' Declares a form class with no members here; the splash screen shows it when it loads.
#Region "Imports"
#End Region

Public Class frmByPass

End Class
