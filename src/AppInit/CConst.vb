' Holds instance fields for the document folder suffix, generic flag and registry path.
Namespace AppInit
Public Class CConst
	Public DOC_FOLDER As String = "\SYVOZA JALNEVO\PSDA"
	Public IS_GENERIC As Boolean = False
	Public USER_REG_PATH As String = "SOFTWARE\SYVOZA JALNEVO\PSDAV4\CORE"
End Class
End Namespace
