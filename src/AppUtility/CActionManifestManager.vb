' Sorts the extensions of loaded plugin manifests into lists by purpose, using each extension's
' point and, for advanced actions, its category. The lists hold basic actions, bulk actions, other
' advanced actions grouped by category, option-setting, version-info and help entries, and
' everything unrecognised. The constructor runs three steps in a fixed order: classify, reorder
' the basic actions by the semicolon-separated BasicActionOrder value from the application
' context, then write the resulting order back to that value. While classifying, each recognised
' action is stamped with its plugin, extension and library folder, and its label is recorded under
' a plugin.extension.action key. The properties hand out the internal lists themselves, except the
' category-filtered overload, which returns copies.
Imports System
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports System.Collections.Specialized


Namespace AppUtility
Public Class CActionManifestManager
    ''' <summary>
    ''' Actions from internalaction and externalaction points, in the order set by
    ''' loadBasicActionOrder.
    ''' </summary>
    Private m_BasicActionManifestList As List(Of CAction)
    ''2012/02/07　コピー機能追加に伴い修正
    Private m_BulkFunctionActionManifestList As List(Of CAction)
    ''2012/02/07　コピー機能追加に伴い修正
    Private m_OtherAdvancedActionManifestList As List(Of CAction)
    Private m_OptionSettingActionManifestList As List(Of CAction)
    Private m_VersionInfoActionManifest As List(Of CAction)
    ''' <summary>
    ''' Actions of extensions with an unrecognised point, or of an advancedaction extension without
    ''' a category. They are added as they are, without updateActionManifest, so they carry no
    ''' plugin data and get no label entry.
    ''' </summary>
    Private m_NotTargetActionManifestList As List(Of CAction)


    Private m_HelpManifestList As List(Of CHelp)

    Private m_OtherAdvancedActionCategoryList As StringCollection

    ''' <summary>
    ''' Maps each non-bulk advanced category id to its label.
    ''' </summary>
    Private m_OtherAdvancedActionLabelTable As Hashtable
    ''' <summary>
    ''' Label of each action, keyed by plugin id, extension id and action id joined with dots; the
    ''' first label registered for a key is kept.
    ''' </summary>
    Private m_ActionLabelList As Hashtable

    ''' <summary>
    ''' Extension point names, compared exactly and case-sensitively by getActionType.
    ''' </summary>
    Private Const INTERNAL_ACTION As String = "internalaction"
    Private Const EXTERNAL_ACTION As String = "externalaction"
    Private Const ADVANCE_ACTION As String = "advancedaction"
    Private Const OPTION_ACTION As String = "optionsettingaction"
    Private Const VERSION_ACTION As String = "versioninfoaction"
    Private Const HELP_EXTENSION As String = "help"
    ''2012/02/07　コピー機能追加に伴い修正
    Private Const BULKFUNCTION_CATEGORY As String = "bulkfunction"
    ''2012/02/07　コピー機能追加に伴い修正

    Public ReadOnly Property BasicActionManifestList() As List(Of CAction)
        Get
            Return m_BasicActionManifestList
        End Get
    End Property

    ''2012/02/07　コピー機能追加に伴い修正
    Public ReadOnly Property BulkFunctionActionManifestList() As List(Of CAction)
        Get
            Return m_BulkFunctionActionManifestList
        End Get
    End Property
    ''2012/02/07　コピー機能追加に伴い修正

    Public ReadOnly Property OtherAdvancedActionManifest() As List(Of CAction)
        Get
            Return m_OtherAdvancedActionManifestList
        End Get
    End Property

    ''' <summary>
    ''' Returns copies of the actions in the given category, so changes to the result do not reach
    ''' the stored list. categoryid must not be Nothing, because Equals is called on it.
    ''' </summary>
    Public ReadOnly Property OtherAdvancedActionManifest(ByVal categoryid As String) As List(Of CAction)
        Get
            Dim retList As New List(Of CAction)
            For Each action As CAction In m_OtherAdvancedActionManifestList
                If categoryid.Equals(action.extensioncategoryid) = True Then
                    retList.Add(action.Copy())
                End If
            Next

            Return retList
        End Get
    End Property

    Public ReadOnly Property OptionSettingActionManifestList() As List(Of CAction)
        Get
            Return m_OptionSettingActionManifestList
        End Get
    End Property

    Public ReadOnly Property VersionInfoActionManifest() As List(Of CAction)
        Get
            Return m_VersionInfoActionManifest
        End Get
    End Property

    Public ReadOnly Property NotTargetActionManifestList() As List(Of CAction)
        Get
            Return m_NotTargetActionManifestList
        End Get
    End Property

    Public ReadOnly Property HelpManifestList() As List(Of CHelp)
        Get
            Return m_HelpManifestList
        End Get
    End Property

    Public ReadOnly Property OtherAdvancedActionCategoryList() As StringCollection
        Get
            Return m_OtherAdvancedActionCategoryList
        End Get
    End Property

    Public ReadOnly Property OtherAdvancedActionLabelTable() As Hashtable
        Get
            Return m_OtherAdvancedActionLabelTable
        End Get
    End Property

    Public ReadOnly Property ActionLabelList() As Hashtable
        Get
            Return m_ActionLabelList
        End Get
    End Property

    ''' <summary>
    ''' loadBasicActionOrder needs the basic list built by updateManifesst. setBasicActionOrder must
    ''' come after it, or the stored order would be overwritten before it is applied.
    ''' </summary>
    Public Sub New(ByVal pluginManifestList As List(Of CPluginManifest))
        Me.updateManifesst(pluginManifestList)
        Me.loadBasicActionOrder()
        Me.setBasicActionOrder()
    End Sub

    ''' <summary>
    ''' Rebuilds every list from scratch, so the result depends only on the manifests passed in.
    ''' Within each list, items keep manifest order, then extension order, then action order.
    ''' </summary>
    Private Sub updateManifesst(ByVal pluginManifestList As List(Of CPluginManifest))
        ' リストを初期化する。
        Me.initList()

        Dim actionType As ActionTypeEnum

        ' リストをアップデートする。
        For Each pluginManifest As CPluginManifest In pluginManifestList
            For Each ext As CExtension In pluginManifest.ExtensionList
                actionType = getActionType(ext)

                Select Case actionType
                    Case ActionTypeEnum.BASIC_INTERNAL, ActionTypeEnum.BASIC_EXTERNAL
                        ' action を持っているなら更新する。
                        If ext.action IsNot Nothing Then
                            For Each act As CAction In ext.action
                                ' action をアップデートする.
                                updateActionManifest(act, pluginManifest, ext)

                                ' Both basic kinds share one list, and only this flag tells
                                ' external actions apart.
                                If actionType = ActionTypeEnum.BASIC_EXTERNAL Then
                                    act.IsExternalAction = True
                                End If

                                Me.m_BasicActionManifestList.Add(act)
                            Next
                        End If
                        ''2012/02/07　コピー機能追加に伴い修正
                    Case ActionTypeEnum.ADVANCED_BULK
                        If ext.action IsNot Nothing Then
                            For Each bulkaction As CAction In ext.action
                                ' action をアップデートする.
                                updateActionManifest(bulkaction, pluginManifest, ext)
                                bulkaction.IsExternalAction = True

                                'コピーリストにはパッケージでグルーピング
                                bulkaction.extensioncategoryid = ext.category.id

                                Me.m_BulkFunctionActionManifestList.Add(bulkaction)
                            Next
                        End If
                        ''2012/02/07　コピー機能追加に伴い修正
                    Case ActionTypeEnum.ADVANCED_OTHER
                        ' action を持っているなら更新する。
                        If ext.action IsNot Nothing Then
                            'リストのアイテム化
                            If Me.m_OtherAdvancedActionCategoryList.Contains(ext.category.id) = False Then
                                ' Categories keep first-seen order without duplicates. The label
                                ' table keeps the label of the last extension with that category.
                                ' getActionType leaves an advancedaction extension without a
                                ' category out, so ext.category is set here.
                                Me.m_OtherAdvancedActionCategoryList.Add(ext.category.id)
                            End If

                            'カテゴリ名のリスト化
                            Me.m_OtherAdvancedActionLabelTable(ext.category.id) = ext.category.label

                            For Each advAct As CAction In ext.action
                                ' action をアップデートする.
                                updateActionManifest(advAct, pluginManifest, ext)

                                advAct.extensioncategoryid = ext.category.id

                                'すべて外部
                                advAct.IsExternalAction = True

                                Me.m_OtherAdvancedActionManifestList.Add(advAct)
                            Next
                        End If

                        Exit Select
                    Case ActionTypeEnum.OPTION_SETTING
                        ' option setting action を持っているなら更新する。
                        If ext.action IsNot Nothing Then
                            For Each optAct As CAction In ext.action
                                ' action をアップデートする.
                                updateActionManifest(optAct, pluginManifest, ext)

                                Me.m_OptionSettingActionManifestList.Add(optAct)
                            Next
                        End If

                        Exit Select

                    Case ActionTypeEnum.VERSION_SETTING
                        If ext.action IsNot Nothing Then
                            For Each versionAct As CAction In ext.action
                                ' action をアップデートする.
                                updateActionManifest(versionAct, pluginManifest, ext)
                                Me.m_VersionInfoActionManifest.Add(versionAct)
                            Next
                        End If

                    Case ActionTypeEnum.HELP_EXTENSION
                        ' HelpはActionを持たないため、ここでリストに追加する。
                        Dim help As CHelp = ext.help
                        ' The help path is appended to the plugin folder exactly as given, with no
                        ' separator added, and a help extension is expected to carry a help entry.
                        help.FullPath = pluginManifest.FullPath & help.path
                        Me.m_HelpManifestList.Add(help)

                    Case Else
                        ' その他は除外リストに追加する。
                        If ext.action IsNot Nothing Then
                            For Each act As CAction In ext.action
                                Me.m_NotTargetActionManifestList.Add(act)
                            Next
                        End If

                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts the actions named in BasicActionOrder first, in the listed order, followed by the
    ''' remaining basic actions in their discovered order; ids with no matching action are skipped.
    ''' A value of Nothing or an empty string leaves the list as built. Example: a stored value of
    ''' b;a with discovered actions a, b, c yields b, a, c.
    ''' </summary>
    Private Sub loadBasicActionOrder()
        Dim basicActionOrder As String = MainModule.MyApp.AppContext.GetValueAsString("BasicActionOrder")
        If Not basicActionOrder Is Nothing Then
            If "".Equals(basicActionOrder) = True Then
                Exit Sub
            End If

            Dim ids() As String
            ids = basicActionOrder.Split(";"c)
            Dim orderedList As New List(Of CAction)

            Dim basicOrderList As New List(Of CAction)

            Dim organizeHash As New Hashtable()
            Dim action As CAction

            For Each id As String In ids
                ' Storing the listed ids in a table turns the membership test below into a lookup
                ' instead of a scan of the ids.
                organizeHash(id) = id
            Next

            For Each action In m_BasicActionManifestList
                If organizeHash.Contains(action.GetFullId()) = False Then
                    orderedList.Add(action)
                End If
            Next


            For i As Integer = 0 To ids.Length - 1
                For Each action In m_BasicActionManifestList
                    If action.GetFullId().Equals(ids(i)) Then
                        basicOrderList.Add(action)
                    End If
                Next
            Next

            Me.m_BasicActionManifestList.Clear()
            For Each action In basicOrderList
                Me.m_BasicActionManifestList.Add(action)
            Next
            For Each action In orderedList
                Me.m_BasicActionManifestList.Add(action)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the current basic order so that a later loadBasicActionOrder applies it, with newly
    ''' found actions already placed at the end. The array bound is Count - 1 because VB bounds give
    ''' the last index. With no basic actions the array is empty and the stored value becomes an
    ''' empty string, which loadBasicActionOrder treats as no order.
    ''' </summary>
    Private Sub setBasicActionOrder()
        Dim idarray(m_BasicActionManifestList.Count - 1) As String
        For i As Integer = 0 To m_BasicActionManifestList.Count - 1
            idarray(i) = m_BasicActionManifestList(i).GetFullId()
        Next
        Dim basicActionOrder As String = String.Join(";", idarray)
        MainModule.MyApp.AppContext.SetValue("BasicActionOrder", basicActionOrder)
    End Sub


    Private Sub initList()
        ' それぞれのリストを初期化する。
        Me.m_BasicActionManifestList = New List(Of CAction)

        ''2012/02/07　コピー機能追加に伴い修正
        Me.m_BulkFunctionActionManifestList = New List(Of CAction)
        ''2012/02/07　コピー機能追加に伴い修正

        Me.m_OtherAdvancedActionManifestList = New List(Of CAction)
        Me.m_OptionSettingActionManifestList = New List(Of CAction)
        Me.m_VersionInfoActionManifest = New List(Of CAction)
        Me.m_NotTargetActionManifestList = New List(Of CAction)
        Me.m_HelpManifestList = New List(Of CHelp)
        Me.m_OtherAdvancedActionCategoryList = New StringCollection()
        Me.m_OtherAdvancedActionLabelTable = New Hashtable()
        Me.m_ActionLabelList = New Hashtable()
    End Sub

    ''' <summary>
    ''' Stamps the action with its plugin id and extension id, and points both its runtime library
    ''' and its plugin folder at the plugin's folder. Example: plugin p, extension e and action a
    ''' give the label key p.e.a.
    ''' </summary>
    Private Sub updateActionManifest(ByVal action As CAction, ByVal plugin As CPluginManifest, ByVal [extension] As CExtension)
        action.pluginid = plugin.id
        action.extensionid = [extension].id
        action.runtime.library.FullPath = plugin.FullPath

        'ライブラリ格納フォルダをアクションに保持する
        action.PluginFolder = plugin.FullPath

        ' Action はフルパスでキーを作る。
        Dim key As String = String.Format("{0}.{1}.{2}", plugin.id, [extension].id, action.id)

        ' すでに登録されていなかったらラベルを登録する。
        If m_ActionLabelList.ContainsKey(key) = False Then
            m_ActionLabelList(key) = action.label
        End If
    End Sub

    ''' <summary>
    ''' An advancedaction extension without a category matches none of the branches and falls
    ''' through to NOT_TARGET. Among advanced actions, a category id of bulkfunction separates bulk
    ''' actions from the others.
    ''' </summary>
    Private Function getActionType(ByVal [extension] As CExtension) As ActionTypeEnum
        ' 拡張点
        Dim exPoint As String = [extension].point

        ' カテゴリ
        Dim category As String = ""
        If [extension].category IsNot Nothing Then
            category = [extension].category.id
        End If

        ' 拡張点、カテゴリから action のタイプを決定する。
        If INTERNAL_ACTION.Equals(exPoint) Then
            ' internalaction なら PS Admin からの呼び出し処理
            Return ActionTypeEnum.BASIC_INTERNAL
        ElseIf EXTERNAL_ACTION.Equals(exPoint) Then
            ' externalaction なら デバイス・マネージャーからの呼び出し処理
            Return ActionTypeEnum.BASIC_EXTERNAL
            ''2012/02/07　コピー機能追加に伴い修正
        ElseIf ADVANCE_ACTION.Equals(exPoint) AndAlso [extension].category IsNot Nothing Then
            ' advancedaction でカテゴリが"bulkfunction"なら 一括実行の機能
            If BULKFUNCTION_CATEGORY.Equals(category) Then
                Return ActionTypeEnum.ADVANCED_BULK
            Else
                Return ActionTypeEnum.ADVANCED_OTHER
            End If
            ''2012/02/07　コピー機能追加に伴い修正
        ElseIf OPTION_ACTION.Equals(exPoint) Then
            ' optionsettingaction なら 自動検索処理
            Return ActionTypeEnum.OPTION_SETTING
        ElseIf VERSION_ACTION.Equals(exPoint) Then
            ' versioninfoaction なら バージョン情報タブ表示処理
            Return ActionTypeEnum.VERSION_SETTING
        ElseIf HELP_EXTENSION.Equals(exPoint) Then
            ' help なら ヘルプメニュー処理
            Return ActionTypeEnum.HELP_EXTENSION
        End If

        ' それ以外の場合は除外対象。
        Return ActionTypeEnum.NOT_TARGET

    End Function

    ''' <summary>
    ''' Builds labels from every extension that has actions, whatever its point, without classifying
    ''' it. Unlike updateActionManifest, a later label for the same key replaces an earlier one. It
    ''' needs no instance, so it can run before any manager is built.
    ''' </summary>
    Public Shared Function GetActionLabelList(ByVal manifestlist As List(Of CPluginManifest)) As Hashtable
        Dim aLabelList As New Hashtable

        ' リストをアップデートする。
        For Each pluginManifest As CPluginManifest In manifestlist
            For Each ext As CExtension In pluginManifest.ExtensionList
                If Not ext.action Is Nothing Then
                    For Each act As CAction In ext.action
                        aLabelList(String.Format("{0}.{1}.{2}", pluginManifest.id, ext.id, act.id)) = act.label
                    Next
                End If
            Next
        Next

        Return aLabelList

    End Function

    Private Enum ActionTypeEnum
        ''' <summary>
        ''' デバイスポートからの呼び出された内部処理(システム標準のもの)
        ''' </summary>
        BASIC_INTERNAL
        ''' <summary>
        ''' デバイスポートから呼び出された外部処理(拡張のもの)
        ''' </summary>
        BASIC_EXTERNAL
        ''' <summary>
        ''' 上記以外の呼び出し処理(初期のメニューより開始)
        ''' </summary>
        ADVANCED_BULK
        ''' <summary>
        ''' Advanced actions in any category other than bulkfunction, which are listed by category.
        ''' </summary>
        ADVANCED_OTHER
        ''' <summary>
        ''' オプション設定処理
        ''' </summary>
        OPTION_SETTING
        ''' <summary>
        ''' バージョン情報処理
        ''' </summary>
        VERSION_SETTING
        ''' <summary>
        ''' ヘルプ
        ''' </summary>
        HELP_EXTENSION
        ''' <summary>
        ''' 対象でないもの
        ''' </summary>
        NOT_TARGET
    End Enum


End Class

End Namespace
