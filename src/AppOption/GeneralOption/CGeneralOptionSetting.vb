Namespace AppOption.GeneralOption
''' <summary>
''' Declares no members, so it holds no settings.
''' </summary>
Public Class CGeneralOptionSetting

End Class
End Namespace
