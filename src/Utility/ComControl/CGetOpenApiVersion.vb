' Fills in the OpenAPI version list, SSL flag and port of a device record held in Bean objects. A
' URI ending in OpenAPI-1-0 is settled from the URI alone. Otherwise CGetConfiguration is run
' against the host address, and its results are copied into the OpenAPI bean and the target. The
' stored URI also decides how a failed run is reported.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psa.v3.Library.DeviceConfiguration
Imports System.Collections.Specialized

Namespace Utility.ComControl
    Public Class CGetOpenApiVersion

        ''' <summary>
        ''' OpenAPIのバージョン取得を行う
        ''' </summary>
        ''' <param name="target">対象機器情報</param>
        ''' <returns>処理が成功した場合、true</returns>
        ''' <remarks></remarks>
        Public Shared Function GetOpenApiVersion(ByVal target As Bean) As Boolean

            Dim HostAddress As String = target.GetValueAsString("HostAddress")
            Dim openapi As Bean = target.GetValueAsBean("OpenAPI")
            Dim ret As Boolean = True
            Dim un1 As CGetConfiguration

            Dim uri As String = openapi.GetValueAsString("OpenApiUri")

            If uri Is Nothing OrElse uri.Length = 0 Then
                uri = openapi.GetValueAsString("OpenApiSslUri")
            End If

            If uri IsNot Nothing AndAlso uri.Trim.EndsWith("OpenAPI-1-0") Then
                openapi.SetValue("OpenApiVersionList", "1.0")
                If uri.StartsWith("https") Then
                    openapi.SetValue("SslOn", True)
                Else
                    openapi.SetValue("SslOn", False)
                End If

                ret = True
                Return ret

            End If

            ' ret records whether the URI looks like a device description URI, and it is only read
            ' when Execute fails.
            If uri Is Nothing OrElse uri.Length = 0 _
                OrElse uri.IndexOf("/OpenAPI/DeviceDescription") < 0 Then
                ret = False
            Else
                ret = True
            End If


            un1 = New CGetConfiguration
            'Un-1実行
            If un1.Execute(HostAddress) Then
                'Un-1成功の場合、取得できた情報をopenapiの要素に追加する。
                openapi.SetValue("OpenApiVersionList", getVersionListString(un1.VersionList))
                openapi.SetValue("SslOn", un1.IsSsl)
                ' The port is stored under the SSL key or the plain key to match IsSsl; the other
                ' port key is left as it was.
                If un1.IsSsl Then
                    openapi.SetValue("OpenApiSslPort", un1.Port)
                Else
                    openapi.SetValue("OpenApiPort", un1.Port)
                End If

                target.SetValue("OpenAPI", openapi)
                target.SetValue("Ioption", un1.Ioption)

                Return True
            Else
                '失敗
                If ret = False Then
                    ' A failed run only counts as failure when the URI looked valid. An empty URI,
                    ' or one lacking /OpenAPI/DeviceDescription, returns True, while a matching
                    ' URI returns False.
                    Return True
                Else
                    Return False
                End If
            End If

        End Function

        ''' <summary>
        ''' Joins with semicolons, so "1.0" and "2.0" give "1.0;2.0". An empty collection gives an
        ''' empty string.
        ''' </summary>
        Private Shared Function getVersionListString(ByVal versionlist As StringCollection) As String
            Dim str As String() = New String(versionlist.Count - 1) {}

            For i As Integer = 0 To versionlist.Count - 1
                str(i) = versionlist(i)
            Next

            Return String.Join(";", str)
        End Function
    End Class
End Namespace
