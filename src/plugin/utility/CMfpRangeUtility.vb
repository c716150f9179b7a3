' Decides whether an action is available for the current device selection by checking how many
' devices are selected, the device's system OID and its OpenAPI versions against patterns taken
' from the action's target device definitions. Either constructor merges the include and exclude
' lists of every define, then turns the enablesFor text into a minimum and maximum selection
' count. CheckRange reads that state and calls matchString, which turns each wildcard pattern into
' an anchored regular expression. Nothing changes the state after construction, so CheckRange can
' be called repeatedly.
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

Namespace plugin.utility
    Public Class CMfpRangeUtility
        ''' <summary>
        ''' Categories a value name can fall into, as returned by getValueType.
        ''' </summary>
        Private Enum ValueType
            OIDInclude = 0
            OIDExclude = 1
            OAPInclude = 2
            OAPExclude = 3
            NotMatch = 4
        End Enum


        ''' <summary>
        ''' Patterns gathered from every CTargetDeviceDefine. They stay empty when the target device
        ''' or its Define list is missing, and then CheckRange accepts any device.
        ''' </summary>
        Private m_OIDIncludeList As StringCollection = New StringCollection
        Private m_OIDExcludeList As StringCollection = New StringCollection
        Private m_OAPIncludeList As StringCollection = New StringCollection
        Private m_OAPExcludeList As StringCollection = New StringCollection
        Private m_EnableFor As String
        ''' <summary>
        ''' Inclusive bounds on how many devices may be selected. The defaults 0 and
        ''' Integer.MaxValue stay in place when a constructor returns early or enablesFor fits no
        ''' known form.
        ''' </summary>
        Private m_SelectMin As Integer = 0
        Private m_SelectMax As Integer = Integer.MaxValue
        Private m_IsTargetLocalDevice As Boolean = False

        ''' <summary>
        ''' The local-device flag is stored before the null checks, so the local file management
        ''' rule in CheckRange still applies when there is no target device.
        ''' </summary>
        Public Sub New(action As CAction)
            Dim _enableFor As String
            Dim _targetDevice As CTargetDevice = action.targetDevice
            _enableFor = action.enablesFor
            Me.m_IsTargetLocalDevice = action.IsTargetLocalDevice

            If _targetDevice Is Nothing Then Return
            If _targetDevice.Define Is Nothing Then Return

            For Each define As CTargetDeviceDefine In _targetDevice.Define
                If define.OIDInclude IsNot Nothing Then m_OIDIncludeList.AddRange(define.OIDInclude)
                If define.OIDExclude IsNot Nothing Then m_OIDExcludeList.AddRange(define.OIDExclude)
                If define.OAPInclude IsNot Nothing Then m_OAPIncludeList.AddRange(define.OAPInclude)
                If define.OAPExclude IsNot Nothing Then m_OAPExcludeList.AddRange(define.OAPExclude)
            Next
            m_EnableFor = _enableFor
            updateSelectMinMax()
        End Sub

        ''' <summary>
        ''' Same set-up as the CAction constructor, for callers that hold the target device and the
        ''' enablesFor text separately.
        ''' </summary>
        Public Sub New(targetDevice As CTargetDevice, _enableFor As String, isTargetLocalDevice As Boolean)
            Me.m_IsTargetLocalDevice = isTargetLocalDevice

            If targetDevice Is Nothing Then Return
            If targetDevice.Define Is Nothing Then Return

            For Each define As CTargetDeviceDefine In targetDevice.Define
                If define.OIDInclude IsNot Nothing Then m_OIDIncludeList.AddRange(define.OIDInclude)
                If define.OIDExclude IsNot Nothing Then m_OIDExcludeList.AddRange(define.OIDExclude)
                If define.OAPInclude IsNot Nothing Then m_OAPIncludeList.AddRange(define.OAPInclude)
                If define.OAPExclude IsNot Nothing Then m_OAPExcludeList.AddRange(define.OAPExclude)
            Next
            m_EnableFor = _enableFor
            updateSelectMinMax()
        End Sub

        ''' <summary>
        ''' Maps enablesFor to a selection count range. A plain integer means exactly that many, so
        ''' "1" gives 1..1. The symbols work like quantifiers: "?" gives 0..1, "+" gives
        ''' 1..unbounded, "*" and no value give 0..unbounded, and "!" allows none. "multiple" needs
        ''' at least two.
        ''' </summary>
        Private Sub updateSelectMinMax()
            Dim value As Integer
            If Integer.TryParse(m_EnableFor, value) Then
                m_SelectMin = value
                m_SelectMax = value
            Else
                Dim min As Integer
                Dim index As Integer
                Select Case m_EnableFor
                    Case "multiple"
                        m_SelectMin = 2
                        m_SelectMax = Integer.MaxValue
                    Case "!"
                        m_SelectMin = 0
                        m_SelectMax = 0
                    Case "?"
                        m_SelectMin = 0
                        m_SelectMax = 1
                    Case "+"
                        m_SelectMin = 1
                        m_SelectMax = Integer.MaxValue
                    Case "*"
                        m_SelectMin = 0
                        m_SelectMax = Integer.MaxValue
                    Case Nothing
                        m_SelectMin = 0
                        m_SelectMax = Integer.MaxValue
                    ' Handles the "N+" form: for "3+" the plus is at index 1, "3" is parsed, and
                    ' the range becomes 3..unbounded. Text that fits no form keeps the defaults.
                    Case Else
                        index = m_EnableFor.IndexOf("+")
                        If index > -1 AndAlso Integer.TryParse(m_EnableFor.Substring(0, index), min) Then
                            m_SelectMin = min
                            m_SelectMax = Integer.MaxValue
                        End If
                End Select
            End If
        End Sub

        ''' <summary>
        ''' The local file management gate is checked first. An action with no patterns then passes
        ''' without the count check. Otherwise the count must be within bounds, and the device must
        ''' match at least one OID or OpenAPI include pattern and no exclude pattern.
        ''' </summary>
        Public Function CheckRange(selectedCount As Integer, _SysOID As String, _OpenApiVersion As String, IsLocalFileManagement As Boolean) As Boolean
            Dim BOIDInclude As Boolean = False
            Dim BOIDExclude As Boolean = False
            Dim BOAPInclude As Boolean = False
            Dim BOAPExclude As Boolean = False

            ' For Local Device
            If IsLocalFileManagement AndAlso Not m_IsTargetLocalDevice Then
                Return False
            End If

            ' There is not allowed device and OID
            If notHaveRange() Then Return True

            If selectedCount < m_SelectMin OrElse selectedCount > m_SelectMax Then Return False

            ' Each list stops at its first hit; only whether any pattern matched is kept.
            For Each OIDIncludeItem As String In m_OIDIncludeList
                If matchString(_SysOID, OIDIncludeItem) Then
                    BOIDInclude = True
                    Exit For
                End If
            Next

            For Each OIDExcludeItem As String In m_OIDExcludeList
                If matchString(_SysOID, OIDExcludeItem) Then
                    BOIDExclude = True
                    Exit For
                End If
            Next
            ' There is not allowed OpenAPI
            If _OpenApiVersion IsNot Nothing AndAlso Not "".Equals(_OpenApiVersion.Trim()) Then
                Dim openapiLength As Integer = 0
                Dim openapiVerArray() As String = _OpenApiVersion.Split(";"c)
                openapiLength = openapiVerArray.Length

                For Each OpenapiVersion As String In openapiVerArray
                    If Not BOAPInclude Then
                        For Each OAPIncludeItem As String In m_OAPIncludeList
                            If matchString(OpenapiVersion, OAPIncludeItem) Then
                                BOAPInclude = True
                                Exit For
                            End If
                        Next
                    End If
                    If openapiLength = 1 AndAlso Not BOAPExclude Then
                        For Each OAPExcludeItem As String In m_OAPExcludeList
                            If matchString(OpenapiVersion, OAPExcludeItem) Then
                                BOAPExclude = True
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
            ' Include and exclude results are combined across both kinds, so an OpenAPI include is
            ' cancelled by an OID exclude and the other way round.
            If (BOAPInclude OrElse BOIDInclude) AndAlso (Not BOAPExclude AndAlso Not BOIDExclude) Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Check OID and OpenAPI range is notingness
        ''' </summary>
        Private Function notHaveRange() As Boolean
            ' Any non-empty list means the action is restricted, so CheckRange has to run the full
            ' test.
            If m_OIDIncludeList IsNot Nothing AndAlso m_OIDIncludeList.Count > 0 Then Return False
            If m_OIDExcludeList IsNot Nothing AndAlso m_OIDExcludeList.Count > 0 Then Return False
            If m_OAPIncludeList IsNot Nothing AndAlso m_OAPIncludeList.Count > 0 Then Return False
            If m_OAPExcludeList IsNot Nothing AndAlso m_OAPExcludeList.Count > 0 Then Return False
            Return True
        End Function

        Private Function matchString(target As String, range As String) As Boolean
            Dim bRet As Boolean

            ' convert to regexString
            Dim regexString As String = range.Replace("*", "[0-9]{1,}")
            regexString = regexString.Replace(".", "\.")
            If regexString.StartsWith("^") Then
                regexString = "^" + regexString
                regexString += "[0-9.]*"
            Else
                regexString = "^" + regexString
                regexString += "$"
            End If

            ' for OID
            bRet = Regex.IsMatch(target, regexString)

            ' Return
            Return (bRet)
        End Function

        ''' <summary>
        ''' Classifies a value name by its prefix, so any name starting with "OIDInclude" counts as
        ''' OIDInclude. Null or empty names give NotMatch.
        ''' </summary>
        Private Function getValueType(valueName As String) As ValueType
            If valueName Is Nothing OrElse "".Equals(valueName) Then Return ValueType.NotMatch
            If valueName.StartsWith("OIDInclude") Then Return ValueType.OIDInclude
            If valueName.StartsWith("OIDExclude") Then Return ValueType.OIDExclude
            If valueName.StartsWith("OAPInclude") Then Return ValueType.OAPInclude
            If valueName.StartsWith("OAPExclude") Then Return ValueType.OAPExclude
            Return ValueType.NotMatch
        End Function
    End Class
End Namespace
