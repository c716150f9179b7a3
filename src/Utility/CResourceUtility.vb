' Localises Windows Forms screens and messages from the assembly's "Resource" string table, using
' dotted keys built from type and control names. Each SetResource overload sets the form title and
' menu items, then walks the control tree, rewriting text, tooltips and ListView column headers.
' The two ControlCollection overloads carry that walk down every level with the same root name.
' Every lookup ends in GetResource(String), which tries the UI culture, then English, and turns a
' blank result into "_" plus the key. The type lists filled once in the shared constructor decide
' which controls get text or tooltips.
Imports System.Resources
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Text.RegularExpressions
Namespace Utility
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' リソース取得、書き換えに関するあれこれを集めたUtilityクラス
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' ----------------------------------------------------------------------------
    Public Class CResourceUtility

        Private Const DEFAULT_NAMESPACE As String = "DRADEVIO.bt.psa.v2.Core.Message."

        ''' <summary>
        ''' A control whose Name ends in this suffix keeps its designer text, but its tooltip is
        ''' still set.
        ''' </summary>
        Private Const NOT_TARGET_SUFFIX As String = "_No"

        Private Shared guiclassNames As ArrayList

        ''' <summary>
        ''' When no table exists for a culture, GetString throws MissingManifestResourceException,
        ''' which GetResourceTran turns into an empty string.
        ''' </summary>
        Private Shared myResourceManager As New ResourceManager("Resource", Assembly.GetExecutingAssembly())

        ''' <summary>
        ''' Copied from the UI culture once, when the type is first used, so later changes to
        ''' CurrentUICulture do not affect lookups.
        ''' </summary>
        Private Shared myCultureInfo As New System.Globalization.CultureInfo(CultureInfo.CurrentUICulture.Name)

        Private Shared myCultureInfoDefault As New System.Globalization.CultureInfo("en")

        ''' <summary>
        ''' While False, its default value, the UI culture is tried first and English is only the
        ''' fallback.
        ''' </summary>
        Private Shared myDefault As Boolean

        ''' <summary>
        ''' Full type names of controls that receive a tooltip. Matching is by exact FullName, so a
        ''' class derived from Button is not matched.
        ''' </summary>
        Private Shared myToolTipTargetControlNameList As ArrayList = New ArrayList

        ''' <summary>
        ''' Full type names of controls whose Text is replaced from resources, again matched by
        ''' exact type name.
        ''' </summary>
        Private Shared mySetTextControlNameList As ArrayList = New ArrayList

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------------------------------------
        Public Sub New()

        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' 唯一の初期化
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------------------------------------
        Shared Sub New()
            ' Runs once before first use. The list fields are already created by their
            ' initializers, so only the type names are added here.
            guiclassNames = New ArrayList()
            guiclassNames.Add("System.Windows.Forms.Form")
            guiclassNames.Add("System.Windows.Forms.UserControl")

            With myToolTipTargetControlNameList
                .Add("System.Windows.Forms.TextBox")
                .Add("System.Windows.Forms.Button")
                .Add("System.Windows.Forms.CheckBox")
                .Add("System.Windows.Forms.RadioButton")
                .Add("System.Windows.Forms.ComboBox")
                .Add("System.Windows.Forms.TabPage")
            End With

            With mySetTextControlNameList
                .Add("System.Windows.Forms.Button")
                .Add("System.Windows.Forms.CheckBox")
                .Add("System.Windows.Forms.RadioButton")
                .Add("System.Windows.Forms.GroupBox")
                .Add("System.Windows.Forms.MenuItem")
                .Add("System.Windows.Forms.Label")
                .Add("System.Windows.Forms.LinkLabel")
                .Add("System.Windows.Forms.ToolBarButton")
                .Add("System.Windows.Forms.TabPage")
            End With
        End Sub

        ''' <summary>
        ''' The title key is the form's full type name, e.g. form type NS.FormA reads key NS.FormA,
        ''' and a menu property mnuFile reads NS.FormA.mnuFile. Child keys stay flat: a Button btnOk
        ''' inside a GroupBox on FormA still uses NS.FormA.btnOk, so control names should be unique
        ''' across the whole form.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _form As Form, Optional ByVal _ToolTip As ToolTip = Nothing, Optional ByVal _Menu As MainMenu = Nothing)
            Dim rootNamespace As String = _form.GetType().FullName     'ex.FormA
            Dim rootResourceString As String = GetResource(rootNamespace)
            Dim subNamespace As String = ""
            _form.Text = rootResourceString
            'FormのMenuItemがある場合(ex MenuItemA.Text,MenuItemB.Text)
            Dim con As Control
            Dim prop As Type = _form.GetType()
            'プロパティの一覧を取得する
            Dim pis As PropertyInfo() = prop.GetProperties()
            Dim i As Integer
            For i = 0 To pis.Length - 1
                ' PropertyType is compared exactly, and GetProperties with no arguments returns
                ' only public properties, so only public properties declared as MenuItem are
                ' localised.
                If pis(i).PropertyType Is GetType(MenuItem) Then
                    Dim menuname As String = pis(i).Name
                    CType(pis(i).GetValue(_form, Nothing), MenuItem).Text = GetResource(rootNamespace & "." & menuname)
                End If
            Next
            For i = 0 To _form.Controls.Count - 1
                con = _form.Controls(i)

                ' Text is replaced only for an exact type match in mySetTextControlNameList and a
                ' Name not ending in "_No".
                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    'テキストの書き換え
                    con.Text = GetResource(con, rootNamespace)
                End If
                'ツールチップについて
                setResourceToolTip(rootNamespace, con, _ToolTip)
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    ' A ListView gets its column headers set and is not descended into. Every
                    ' other control is recursed into with the same root name.
                    setResourceListView(rootNamespace, CType(con, ListView))
                Else
                    '再帰
                    SetResource(rootNamespace, con.Controls, _ToolTip)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' Same walk as the first overload, except that a control whose Name equals the Name of any
        ''' control in notTargetControls keeps its tooltip; its text is still rewritten. The array
        ''' is passed down, so the exclusion holds at every depth, and because matching is by Name,
        ''' a same-named control elsewhere in the tree is excluded too.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _form As Form, ByVal _ToolTip As ToolTip, ByVal notTargetControls As Control())
            Dim rootNamespace As String = _form.GetType().FullName     'ex.FormA
            Dim rootResourceString As String = GetResource(rootNamespace)
            Dim subNamespace As String = ""
            _form.Text = rootResourceString
            'FormのMenuItemがある場合(ex MenuItemA.Text,MenuItemB.Text)
            Dim con As Control
            Dim prop As Type = _form.GetType()
            'プロパティの一覧を取得する
            Dim pis As PropertyInfo() = prop.GetProperties()
            Dim i As Integer
            For i = 0 To pis.Length - 1
                If pis(i).PropertyType Is GetType(MenuItem) Then
                    Dim menuname As String = pis(i).Name
                    CType(pis(i).GetValue(_form, Nothing), MenuItem).Text = GetResource(rootNamespace & "." & menuname)
                End If
            Next
            ' Names are collected because Contains below compares the control's Name, not the
            ' instance. A Nothing array leaves the list empty and excludes nothing.
            Dim notTargetControlNames As ArrayList = New ArrayList
            If notTargetControls IsNot Nothing Then
                For i = 0 To notTargetControls.Length - 1
                    notTargetControlNames.Add(notTargetControls(i).Name)
                Next
            End If

            For i = 0 To _form.Controls.Count - 1
                con = _form.Controls(i)

                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    'テキストの書き換え
                    con.Text = GetResource(con, rootNamespace)
                End If
                'ツールチップについて
                If Not notTargetControlNames.Contains(con.Name) Then
                    setResourceToolTip(rootNamespace, con, _ToolTip)
                End If
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(rootNamespace, CType(con, ListView))
                Else
                    '再帰
                    SetResource(rootNamespace, con.Controls, _ToolTip, notTargetControls)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' The root becomes the form's full type name, a dot and targetName, e.g. NS.FormA and
        ''' "Edit" give title key NS.FormA.Edit and child keys such as NS.FormA.Edit.btnOk.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _form As Form, ByVal targetName As String, Optional ByVal _ToolTip As ToolTip = Nothing, Optional ByVal _Menu As MainMenu = Nothing)
            Dim rootNamespace As String = _form.GetType().FullName & "." & targetName    'ex.FormA
            Dim rootResourceString As String = GetResource(rootNamespace)
            Dim subNamespace As String = ""
            _form.Text = rootResourceString
            'FormのMenuItemがある場合(ex MenuItemA.Text,MenuItemB.Text)
            Dim con As Control
            Dim prop As Type = _form.GetType()
            'プロパティの一覧を取得する
            Dim pis As PropertyInfo() = prop.GetProperties()
            Dim i As Integer
            For i = 0 To pis.Length - 1
                If pis(i).PropertyType Is GetType(MenuItem) Then
                    Dim menuname As String = pis(i).Name
                    CType(pis(i).GetValue(_form, Nothing), MenuItem).Text = GetResource(rootNamespace & "." & menuname)
                End If
            Next
            For i = 0 To _form.Controls.Count - 1
                con = _form.Controls(i)

                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    'テキストの書き換え
                    con.Text = GetResource(con, rootNamespace)
                End If
                'ツールチップについて
                setResourceToolTip(rootNamespace, con, _ToolTip)
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(rootNamespace, CType(con, ListView))
                Else
                    '再帰
                    SetResource(rootNamespace, con.Controls, _ToolTip)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' The root comes from targetControl's full type name instead of the form's, yet the title,
        ''' menu items and controls walked are still those of _form. For example, a control of type
        ''' NS.PanelX makes the form title key NS.PanelX and a menu property mnuFile key
        ''' NS.PanelX.mnuFile.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _form As Form, ByVal targetControl As Control, Optional ByVal _ToolTip As ToolTip = Nothing, Optional ByVal _Menu As MainMenu = Nothing)
            Dim rootNamespace As String = targetControl.GetType().FullName    'ex.FormA
            Dim rootResourceString As String = GetResource(rootNamespace)
            Dim subNamespace As String = ""
            _form.Text = rootResourceString
            'FormのMenuItemがある場合(ex MenuItemA.Text,MenuItemB.Text)
            Dim con As Control
            Dim prop As Type = _form.GetType()
            'プロパティの一覧を取得する
            Dim pis As PropertyInfo() = prop.GetProperties()
            Dim i As Integer
            For i = 0 To pis.Length - 1
                If pis(i).PropertyType Is GetType(MenuItem) Then
                    Dim menuname As String = pis(i).Name
                    CType(pis(i).GetValue(_form, Nothing), MenuItem).Text = GetResource(rootNamespace & "." & menuname)
                End If
            Next
            For i = 0 To _form.Controls.Count - 1
                con = _form.Controls(i)

                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    'テキストの書き換え
                    con.Text = GetResource(con, rootNamespace)
                End If
                'ツールチップについて
                setResourceToolTip(rootNamespace, con, _ToolTip)
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(rootNamespace, CType(con, ListView))
                Else
                    '再帰
                    SetResource(rootNamespace, con.Controls, _ToolTip)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' For a UserControl only the child controls are handled: there is no title and no menu
        ''' lookup. The root is the UserControl's full type name.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _UserControl As UserControl, Optional ByVal _ToolTip As ToolTip = Nothing, Optional ByVal _Menu As MainMenu = Nothing)
            Dim rootNamespace As String = _UserControl.GetType().FullName
            Dim subNamespace As String = ""
            For i As Integer = 0 To _UserControl.Controls.Count - 1
                Dim con As Control = _UserControl.Controls(i)
                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    'テキストの書き換え
                    con.Text = GetResource(con, rootNamespace)
                End If
                'ツールチップについて
                setResourceToolTip(rootNamespace, con, _ToolTip)
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(rootNamespace, CType(con, ListView))
                Else
                    '再帰
                    SetResource(rootNamespace, con.Controls, _ToolTip)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' Recursive worker for the overloads above. A Nothing collection returns at once, and an
        ''' empty one ends the recursion because the loop body never runs.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _RootName As String, ByVal _controls As Control.ControlCollection, ByVal _ToolTip As ToolTip)
            Dim subNamespace As String = ""
            If _controls Is Nothing Then
                Return
            End If
            For i As Integer = 0 To _controls.Count - 1
                Dim con As Control = _controls(i)

                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    con.Text = GetResource(con, _RootName)
                End If
                setResourceToolTip(_RootName, con, _ToolTip)
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(_RootName, CType(con, ListView))
                Else
                    '再帰
                    SetResource(_RootName, con.Controls, _ToolTip)
                End If
                subNamespace = ""
            Next
        End Sub

        ''' <summary>
        ''' Rebuilds the excluded-name list at each level from the same array, then passes the array
        ''' on unchanged to deeper levels.
        ''' </summary>
        Public Overloads Shared Sub SetResource(ByVal _RootName As String, ByVal _controls As Control.ControlCollection, ByVal _ToolTip As ToolTip, ByVal notTargetControls As Control())
            Dim subNamespace As String = ""
            If _controls Is Nothing Then
                Return
            End If

            Dim notTargetControlNames As ArrayList = New ArrayList
            If notTargetControls IsNot Nothing Then
                For i As Integer = 0 To notTargetControls.Length - 1
                    notTargetControlNames.Add(notTargetControls(i).Name)
                Next
            End If

            For i As Integer = 0 To _controls.Count - 1
                Dim con As Control = _controls(i)

                If mySetTextControlNameList.Contains(con.GetType().FullName) _
                AndAlso Not con.Name.EndsWith(NOT_TARGET_SUFFIX) Then
                    con.Text = GetResource(con, _RootName)
                End If
                If Not notTargetControlNames.Contains(con.Name) Then
                    setResourceToolTip(_RootName, con, _ToolTip)
                End If
                'リストビュー書き換え
                If con.GetType().FullName.Equals("System.Windows.Forms.ListView") Then
                    setResourceListView(_RootName, CType(con, ListView))
                Else
                    '再帰
                    SetResource(_RootName, con.Controls, _ToolTip, notTargetControls)
                End If
                subNamespace = ""
            Next
        End Sub

        Private Shared Sub setResourceMenuItem(ByVal _parentName As String, ByVal target As MenuItem, ByVal _ToolTip As ToolTip)
            Dim key As String = ""
        End Sub

        ''' <summary>
        ''' Does nothing when no ToolTip is given or the control type is not in the tooltip list.
        ''' The key is parent.Name.ToolTip, e.g. NS.FormA.btnOk.ToolTip. A missing entry still sets
        ''' a tooltip, with the text "_NS.FormA.btnOk.ToolTip", because GetResource never returns a
        ''' blank string.
        ''' </summary>
        Private Shared Sub setResourceToolTip(ByVal _parentName As String, ByVal target As Control, ByVal _ToolTip As ToolTip)
            Dim b As Boolean = True
            If _ToolTip Is Nothing Then
                b = False
            End If
            If b AndAlso myToolTipTargetControlNameList.Contains(target.GetType().FullName) Then
                Dim rootResourceString As String = _parentName & "." & target.Name
                Dim toolTipResourceString As String = rootResourceString & ".ToolTip"
                Dim tip As String = GetResource(toolTipResourceString)

                _ToolTip.SetToolTip(target, tip)
            End If
        End Sub

        ''' <summary>
        ''' Column headers use zero-based keys parent.ListViewName.ColN, e.g. NS.FormA.lvList.Col0
        ''' and NS.FormA.lvList.Col1 for a two-column list. The columns must already exist, as only
        ''' their Text is changed.
        ''' </summary>
        Private Shared Sub setResourceListView(ByVal parentName As String, ByVal _ListView As ListView)
            Dim key As String = ""
            With _ListView
                For i As Integer = 0 To .Columns.Count - 1
                    key = parentName & "." & _ListView.Name & ".Col" & i.ToString
                    .Columns.Item(i).Text = GetResource(key)
                    key = ""
                Next
            End With

        End Sub

        ''' <summary>
        ''' Tries the UI culture first and falls back to English when that gives an empty or missing
        ''' string; in VB, Nothing compares equal to "". A whitespace-only value from the UI culture
        ''' does not trigger the fallback but still ends up blank after Trim. A blank result becomes
        ''' "_" plus the key, e.g. a missing NS.FormA.btnOk returns "_NS.FormA.btnOk".
        ''' </summary>
        Public Overloads Shared Function GetResource(ByVal strResourceCode As String) As String
            Dim temp As String
            If Not myDefault Then
                temp = GetResourceTran(myCultureInfo, strResourceCode)
                If temp = "" Then
                    temp = GetResourceTran(myCultureInfoDefault, strResourceCode)
                End If
            Else
                temp = GetResourceTran(myCultureInfoDefault, strResourceCode)
            End If
            If "".Equals(Trim(temp)) Then
                Return "_" & strResourceCode
            Else
                Return temp
            End If
        End Function

        ''' <summary>
        ''' The key is the form's full type name, a dot and _MenuName, which is the same key
        ''' SetResource uses for a menu property of that name.
        ''' </summary>
        Public Shared Function GetResourceMenu(ByVal _form As Form, ByVal _MenuName As String) As String
            Dim rootNamespace As String = _form.GetType().FullName     'ex.FormA
            Dim resourceName As String = rootNamespace & "." & _MenuName
            Return GetResource(resourceName)
        End Function

        ''' <summary>
        ''' A five-digit ID such as "12345" is looked up as it is. Any other ID, such as "E001",
        ''' gets DEFAULT_NAMESPACE in front.
        ''' </summary>
        Public Overloads Shared Function GetResourceMessage(ByVal _MessageId As String) As String
            Dim resourceName As String

            If IsV1ResourceID(_MessageId) Then
                resourceName = _MessageId
            Else
                resourceName = DEFAULT_NAMESPACE & _MessageId
            End If

            Return GetResource(resourceName)
        End Function

        ''' <summary>
        ''' The key is the sender's full type name, then ".Message.", then the ID. A String passed
        ''' as the first argument binds to the baseNameSpace overload instead, because that
        ''' signature is the closer match.
        ''' </summary>
        Public Overloads Shared Function GetResourceMessage(ByVal _Sender As Object, ByVal _MessageId As String) As String
            Dim rootNamespace As String = _Sender.GetType().FullName     'ex.FormA
            Dim resourceName As String = rootNamespace & ".Message." & _MessageId
            Return GetResource(resourceName)
        End Function

        Public Overloads Shared Function GetResourceMessage(ByVal baseNameSpace As String, ByVal _MessageId As String) As String
            Dim resourceName As String
            ' A Nothing or empty base uses a fixed prefix whose last two segments are
            ' Message.Message. Otherwise the key is base.Message.ID.
            If baseNameSpace Is Nothing OrElse baseNameSpace.Equals("") Then

                resourceName = "DRADEVIO.bt.psa.v2.Core.Message.Message." & _MessageId

            Else
                resourceName = baseNameSpace & ".Message." & _MessageId
            End If
            Return GetResource(resourceName)
        End Function

        ''' <summary>
        ''' Only MissingManifestResourceException is turned into an empty string, and other
        ''' exceptions reach the caller. A key that is absent from an existing table comes back as
        ''' Nothing.
        ''' </summary>
        Private Shared Function GetResourceTran(ByVal objCultureInfo As CultureInfo, ByVal strResourceCode As String) As String
            Dim strTempResource As String
            Try
                strTempResource = myResourceManager.GetString(strResourceCode, objCultureInfo)
            Catch e As System.Resources.MissingManifestResourceException
                strTempResource = ""
            End Try
            Return strTempResource
        End Function

        ''' <summary>
        ''' DataSource is set before the member names. Each item in itemList must expose public
        ''' properties named DisplayMember and ValueMember for the binding to find them.
        ''' </summary>
        Public Shared Sub setComboBoxItem(ByVal target As ListControl, ByVal itemList As ArrayList)
            target.DataSource = itemList
            target.DisplayMember = "DisplayMember"
            target.ValueMember = "ValueMember"
        End Sub

        ''' <summary>
        ''' Each title goes through GetResource, so a missing title reads "_" plus its key. A
        ''' maxIndex of -1 gives an empty array.
        ''' </summary>
        Public Shared Function GetListViewColumnTitleList(ByVal fullName As String, ByVal maxIndex As Integer) As String()
            ' maxIndex is inclusive: maxIndex = 2 gives three titles, Col0 to Col2. The prefix
            ' "DRADEVIO.bt.psa.v2." is added in front of fullName.
            Dim columnsTitle As String() = New String(maxIndex) {}
            For i As Integer = 0 To maxIndex
                Dim lvResNameSpace As String = "DRADEVIO.bt.psa.v2." & fullName & ".Col" & i.ToString
                columnsTitle(i) = GetResource(lvResNameSpace)
            Next
            Return columnsTitle
        End Function

        ''' <summary>
        ''' Builds the text key as the root, a dot and the control Name, e.g. NS.FormA and btnOk
        ''' give NS.FormA.btnOk.
        ''' </summary>
        Private Overloads Shared Function GetResource(ByVal target As Control, ByVal sRootNamespace As String) As String
            Dim resourceID As String
            If (IsV1ResourceID(target.Tag)) Then
                resourceID = System.Convert.ToString(target.Tag).Trim
            Else
                resourceID = sRootNamespace & "." & target.Name
            End If

            resourceID = sRootNamespace & "." & target.Name
            Return GetResource(resourceID)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' V1.0のリソースID形式("5桁数字")の場合、true
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------------------------------------
        Private Shared Function IsV1ResourceID(ByVal tag As Object) As Boolean
            If tag Is Nothing Then
                Return False
            End If
            Dim _tag As String = System.Convert.ToString(tag).Trim
            ' The length check is what makes the unanchored pattern below cover the whole string.
            ' So " 01234 " passes after trimming, while "1234a" and "123456" fail; Nothing is
            ' rejected before this.
            If _tag.Length <> 5 Then
                Return False
            End If
            If Regex.IsMatch(_tag, "[0-9][0-9][0-9][0-9][0-9]") Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
End Namespace
