' Checks that a host answers a ping within PINGER_TIMEOUT milliseconds and, if so, records the
' address either in a Bean's HostAddress entry or in a ByRef string. Both overloads return False
' without pinging for a Nothing or blank address. They also return False on an unsuccessful reply
' or any exception, leaving the destination unchanged.
Imports System.Net.NetworkInformation
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace Utility.ComControl
    Public Class CHostAddressCheck
        ''' <summary>
        ''' Milliseconds passed to Ping.Send; a host slower than this is treated as unreachable.
        ''' </summary>
        Private Const PINGER_TIMEOUT As Integer = 500

        Public Shared Function UpdateHostAddress(ByVal target As Bean, ByVal address As String) As Boolean
            Using ping As Ping = New System.Net.NetworkInformation.Ping

                If address IsNot Nothing AndAlso Not "".Equals(address.Trim) Then
                    Try
                        Dim reply As PingReply

                        ' Blankness is judged on the trimmed text, but the untrimmed address is
                        ' what gets pinged and stored.
                        reply = ping.Send(address, PINGER_TIMEOUT)
                        If reply.Status = IPStatus.Success Then
                            target.SetValue("HostAddress", address)
                            Return True
                        End If
                    Catch ex As Exception
                        Return False
                    End Try
                End If
            End Using

            Return False
        End Function

        Public Shared Function UpdateHostAddress(ByRef outAddress As String, ByVal address As String) As Boolean
            Using ping As Ping = New System.Net.NetworkInformation.Ping

                If address IsNot Nothing AndAlso Not "".Equals(address.Trim) Then
                    Try
                        Dim reply As PingReply

                        reply = ping.Send(address, PINGER_TIMEOUT)
                        If reply.Status = IPStatus.Success Then
                            outAddress = address
                            Return True
                        End If
                    Catch ex As Exception
                        Return False
                    End Try
                End If
            End Using

            Return False
        End Function
    End Class
End Namespace
