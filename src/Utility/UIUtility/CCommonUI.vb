' Shared helpers that prepare a WinForms screen after it is built. InitFormCommonUi points the
' screen's HelpProvider1 property at the help file and replaces Text and tooltips from the
' resource manager, using keys built from the type and control names. It then applies per-type
' tweaks to grids, link labels and menus, and gives every child control the shared default font in
' its own style. The type-name lists and the style-font cache are static state that the static
' constructor fills. InitLabel is called separately to add colons and required marks, and
' CListItem pairs a key with a display label.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Collections.Specialized
Imports System.Text
Imports System.Runtime.InteropServices

Namespace Utility.UIUtility

	''' <summary>
	''' UI共通化部品
	''' </summary>
	Public Class CCommonUI

		Const OUTPUT_FORMAT As String = "{0}={1}"


#Region "UI項目最適化"

		''' <summary>
		''' Entries are compared with the exact Type.Name of a control, so a derived control class
		''' whose type name differs is skipped even if it inherits from a listed type.
		''' </summary>
		Private Shared resourceTagetNames As New StringCollection
		''' <summary>
		''' Type names whose controls get a tooltip from the resource key with a .ToolTip suffix;
		''' filled once in the static constructor.
		''' </summary>
		Private Shared tooltipTargetnames As New StringCollection

#End Region


#Region "フォント"

		''' <summary>
		''' The font that InitFont gives every control; it stays Nothing when Control.DefaultFont
		''' failed, and then InitFont does nothing. Assigning another Font here empties the style
		''' cache on the next lookup.
		''' </summary>
		Public Shared defaultFont As Font

		' 既定のFontから作成したスタイル別Font(画面間で共有する)
		Private Shared styledFonts As New Dictionary(Of FontStyle, Font)
		''' <summary>
		''' The font that the cached entries were built from, compared by reference and not by
		''' value.
		''' </summary>
		Private Shared styledFontBase As Font

		''' <summary>
		''' Returns one shared Font per style for the current defaultFont: two Bold requests create
		''' one Font and return the same instance, so screens share these objects and do not own
		''' them.
		''' </summary>
		Private Shared Function getStyledFont(ByVal style As FontStyle) As Font
			If styledFontBase IsNot defaultFont Then
				styledFonts.Clear()
				styledFontBase = defaultFont
			End If
			Dim result As Font = Nothing
			If Not styledFonts.TryGetValue(style, result) Then
				result = New System.Drawing.Font(defaultFont, style)
				styledFonts.Add(style, result)
			End If
			Return result
		End Function
#End Region

		' 静的コンストラクタ
		Shared Sub New()
			Try
				defaultFont = Control.DefaultFont
			Catch ex As Exception
				' エラーの場合defaultFontはNothingのまま
			End Try

			' リソースからTextを設定するコントロールの型名
			resourceTagetNames.Clear()
			' Controls of these types have their Text overwritten by InitResourceControls even
			' when the key is absent, since GetString then returns Nothing.
			resourceTagetNames.Add("Label")
			resourceTagetNames.Add("Button")
			resourceTagetNames.Add("LinkLabel")
			resourceTagetNames.Add("GroupBox")
			resourceTagetNames.Add("RadioButton")
			resourceTagetNames.Add("CheckBox")
			resourceTagetNames.Add("ToolStripButton")
			resourceTagetNames.Add("ToolStripMenuItem")

			' リソースからツールチップを設定するコントロールの型名
			tooltipTargetnames.Clear()
			tooltipTargetnames.Add("Button")
			tooltipTargetnames.Add("RadioButton")
			tooltipTargetnames.Add("CheckBox")
			tooltipTargetnames.Add("ComboBox")
			tooltipTargetnames.Add("TextBox")
		End Sub

		''' <summary>
		''' Controlの共通処理
		''' </summary>
		''' <param name="oContainerControl">初期化した画面</param>
		''' <param name="oToolTip">画面で宣言したTooltipオブジェクト</param>
		''' <remarks></remarks>
		Public Shared Sub InitFormCommonUi(ByVal oContainerControl As ContainerControl, ByVal oToolTip As ToolTip)

			' Resource text is applied in this sequence, so colon or required marks added by
			' InitLabel before this call are overwritten; InitLabel belongs after it.
			initHelpProverder(oContainerControl)
			InitResourceForm(oContainerControl, oToolTip)           ' リソースから取得して項目に設定する
			initControlsCommonUi(oContainerControl.Controls)
			' Fonts are replaced only on the child controls; the container's own Font is left as
			' it is.
			InitFont(oContainerControl.Controls)
		End Sub

		''' <summary>
		''' Controlの共通処理
		''' </summary>
		''' <param name="ctrls">項目定義</param>
		''' <remarks></remarks>
		Private Shared Sub initControlsCommonUi(ByVal ctrls As Control.ControlCollection)
			If ctrls Is Nothing Then
				Return
			End If

			Dim target As Control
			' Depth-first: each control is handled before its children.
			For Each target In ctrls
				initControlCommonUi(target)
				initControlsCommonUi(target.Controls)
			Next
		End Sub

		' ヘルププロバイダ設定
		Private Shared Sub initHelpProverder(ByVal target As ContainerControl)
			' ヘルププロバイダを設定する
			Dim oPropertyInfo As PropertyInfo = target.GetType.GetProperty("HelpProvider1")
			' GetProperty finds only a public property, so a screen without a public HelpProvider1
			' gets no help setup.
			If (oPropertyInfo Is Nothing) Then
				Return
			End If
			Dim oHelpProvider As HelpProvider
			oHelpProvider = CType(oPropertyInfo.GetValue(target, Nothing), HelpProvider)
			' The path is the ApplicationFolder value from the application context plus a Help
			' subfolder and the .chm name; whether the file exists is checked only when a help
			' link is clicked.
			oHelpProvider.HelpNamespace = MainModule.MyApp.AppContext.GetValueAsString("ApplicationFolder") & "\Help\DeviceManager.chm"
			' Topic is the navigator that DoShowHelp later reads back through GetHelpNavigator.
			oHelpProvider.SetHelpNavigator(target, HelpNavigator.Topic)
		End Sub

		''' <summary>
		''' 個別項目用カスタマイズ処理
		''' </summary>
		''' <param name="ctrl">Controlの共通処理</param>
		''' <remarks></remarks>
		Private Shared Sub initControlCommonUi(ByVal ctrl As Control)
			If ctrl Is Nothing Then
				Return
			End If
			Dim oType As Type = ctrl.GetType
			' Matching uses the exact runtime type name, so a control of a derived class falls
			' through without any tweak.
			Select Case oType.Name
				Case "DataGridView"
					initDataGridViewCoomonUi(CType(ctrl, DataGridView))
				Case "LinkLabel"
					initLinkLabel(CType(ctrl, LinkLabel))
				Case "ToolStrip"
				Case "MenuStrip"
					initMenuStrip(CType(ctrl, MenuStrip))
			End Select
		End Sub

		''' <summary>
		''' LinkLabelの初期化処理
		''' </summary>
		''' <param name="target">LinkLabel</param>
		''' <remarks></remarks>
		Private Shared Sub initLinkLabel(ByVal target As LinkLabel)
			' HelpLinkを設定する
			setHelpLinkLabelEvent(target)
		End Sub

		''' <summary>
		''' DataGridViewの共通設定
		''' </summary>
		''' <param name="target"></param>
		''' <remarks></remarks>
		Private Shared Sub initDataGridViewCoomonUi(ByVal target As DataGridView)
			' 列の位置入れ替えは不可
			target.AllowUserToOrderColumns = False
		End Sub

		''' <summary>
		''' Clears tooltips on the strip and on items at every depth of its drop-down menus; the
		''' overload below walks each nested DropDownItems collection.
		''' </summary>
		Private Shared Sub initMenuStrip(ByVal target As MenuStrip)
			' ツールチップあるとかっこ悪い
			target.ShowItemToolTips = False

			Dim item As ToolStripItem
			For Each item In target.Items
				item.ToolTipText = ""
				If (TypeOf item Is ToolStripMenuItem) Then
					initMenuStrip(CType(item, ToolStripMenuItem).DropDownItems)
				End If
			Next
		End Sub

		Private Shared Sub initMenuStrip(ByVal target As ToolStripItemCollection)
			If target Is Nothing Then
				Return
			End If
			Dim item As ToolStripItem
			For Each item In target
				item.ToolTipText = ""
				If (TypeOf item Is ToolStripMenuItem) Then
					initMenuStrip(CType(item, ToolStripMenuItem).DropDownItems)
				End If
			Next
		End Sub

		''' <summary>
		''' コントロールのFontを既定のFontに変更する
		''' </summary>
		Public Shared Sub InitFont(ByVal targetList As Control.ControlCollection)
			If targetList Is Nothing Then Return
			If defaultFont Is Nothing Then Return
			Dim target As Control
			Dim oldStyle As FontStyle
			' Each control keeps its own style but takes the family and size of defaultFont: a
			' Bold label gets defaultFont in Bold.
			For Each target In targetList
				oldStyle = target.Font.Style
				target.Font = getStyledFont(oldStyle)
				InitFont(target.Controls)
			Next
		End Sub

#Region "Label"

		''' <summary>
		''' Labelのコロン付加、必須マーク付加
		''' </summary>
		''' <param name="addColon">コロン付加の対象</param>
		''' <param name="addRequire">必須マーク付加の対象</param>
		''' <remarks></remarks>
		Public Shared Sub InitLabel(ByVal addColon() As Control, Optional ByVal addRequire() As Control = Nothing)
			' Colons are added first so the required mark lands before the colon: "Name" passed in
			' both arrays becomes "Name:" and then "Name*:".
			initLabelColon(addColon)

			initLabelRequire(addRequire)
		End Sub

		''' <summary>
		''' Labelのコロン付加
		''' </summary>
		''' <param name="addColon">コロン付加の対象</param>
		''' <remarks></remarks>
		Private Shared Sub initLabelColon(ByVal addColon() As Control)
			If addColon Is Nothing Then
				Return
			End If
			Dim target As Control
			For Each target In addColon
				addLabelColon(target)
			Next
		End Sub

		''' <summary>
		''' 対象のコントロールにコロンを付加
		''' </summary>
		''' <param name="ctrl">コロン付加の対象</param>
		''' <remarks></remarks>
		Private Shared Sub addLabelColon(ByVal ctrl As Control)
			' Repeated calls add nothing: "Name" becomes "Name:", "Name:" stays as it is, and an
			' empty text becomes ":".
			Dim strStr As String = ctrl.Text
			If strStr.EndsWith(":") Then
				Return
			End If
			ctrl.Text = (strStr & ":")
		End Sub

		''' <summary>
		''' Labelの必須マーク付加
		''' </summary>
		''' <param name="addRequire">必須マーク付加の対象</param>
		''' <remarks></remarks>
		Private Shared Sub initLabelRequire(ByVal addRequire() As Control)
			Dim target As Control
			If addRequire Is Nothing Then
				Return
			End If
			For Each target In addRequire
				addRequireMark(target)
			Next
		End Sub

		''' <summary>
		''' 対象のコントロールに必須マークを付加
		''' </summary>
		''' <param name="ctrl">必須マーク付加の対象</param>
		''' <remarks></remarks>
		Private Shared Sub addRequireMark(ByVal ctrl As Control)
			' A trailing colon is remembered so the mark goes before it: "Name:" gives "Name*:",
			' "Name" gives "Name*", and "Name*:" stays unchanged.
			Dim blnEnd As Boolean = False
			Dim strStr As String = ctrl.Text
			If strStr.EndsWith(":") Then
				blnEnd = True
				strStr = strStr.Substring(0, strStr.Length - 1)
			End If
			If Not strStr.EndsWith("*") Then
				strStr = (strStr & "*")
			End If
			If blnEnd Then
				strStr = (strStr & ":")
			End If
			ctrl.Text = strStr
		End Sub

#End Region


#Region "HelpLink"

		''' <summary>
		''' LinkLabelリンクオンの場合にヘルプを表示する
		''' </summary>
		''' <param name="sender">イベント発生コントロール</param>
		''' <param name="e">イベントデータ</param>
		''' <remarks></remarks>
		Private Shared Sub HelpLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
			' Walks up from the clicked LinkLabel to its Form and uses that Form's HelpProvider1,
			' the one that initHelpProverder set up.
			Dim ctl As Control = CType(sender, Control)
			Dim targetForm As Form = searchParentForm(ctl)

			If targetForm Is Nothing Then
				Return
			End If
			Dim oPropertyInfo As PropertyInfo = targetForm.GetType.GetProperty("HelpProvider1")
			If (oPropertyInfo Is Nothing) Then
				Return
			End If
			Dim oHelpProvider As HelpProvider
			oHelpProvider = CType(oPropertyInfo.GetValue(targetForm, Nothing), HelpProvider)

			' ヘルプファイルが存在しない場合はメッセージを表示する
			If Not File.Exists(oHelpProvider.HelpNamespace) Then
				' When the .chm file is missing, a warning is shown and the help viewer is not
				' opened.
				MessageBox.Show("could not find HelpProvider", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Return
			End If

			If (oHelpProvider IsNot Nothing) Then
				DoShowHelp(targetForm, oHelpProvider)
			End If

		End Sub

		''' <summary>
		''' 親コントロールをたどり、Formを検索する
		''' </summary>
		''' <param name="ctl">検索対象コントロール</param>
		''' <returns>Form</returns>
		''' <remarks></remarks>
		Private Shared Function searchParentForm(ByVal ctl As Control) As Form
			' Only ancestors are checked, never ctl itself; the result is Nothing when the chain
			' ends at a non-Form, for example a control not yet placed on a Form.
			If ctl Is Nothing Then
				Return Nothing
			End If
			If ctl.Parent Is Nothing Then
				Return Nothing
			End If
			If TypeOf ctl.Parent Is Form Then
				Return CType(ctl.Parent, Form)
			End If
			If TypeOf ctl.Parent Is Control Then
				Return searchParentForm(ctl.Parent)
			End If
			Return Nothing
		End Function

		''' <summary>
		''' ヘルプを表示
		''' </summary>
		''' <param name="objFrm">対象のForm</param>
		''' <remarks></remarks>
		Public Shared Sub DoShowHelp(ByVal objFrm As Form, ByVal objHelpProvider As HelpProvider)
			Try
				' An empty help keyword on the form means there is no topic, so nothing is shown;
				' any exception while showing help is swallowed.
				Dim strHelpKeyWord As String = objHelpProvider.GetHelpKeyword(objFrm)
				If strHelpKeyWord = "" Then
					Return
				End If

				' Opens the help file at the form's keyword, using the navigator stored for the
				' form, which is Topic after initHelpProverder.
				Help.ShowHelp(objFrm, objHelpProvider.HelpNamespace, objHelpProvider.GetHelpNavigator(objFrm), objHelpProvider.GetHelpKeyword(objFrm))

			Catch ex As Exception
			End Try
		End Sub

		Private Shared Sub setHelpLinkLabelEvent(ByVal o As LinkLabel)
			' Removing the handler first keeps a single handler when a screen is initialised more
			' than once; removing a handler that is not attached has no effect.
			RemoveHandler o.LinkClicked, AddressOf HelpLinkClicked
			AddHandler o.LinkClicked, AddressOf HelpLinkClicked
		End Sub

#End Region

#Region "Resource"
		''' <summary>
		''' Formの初期設定をリソースに反映する
		''' </summary>
		''' <param name="target">対象のForm</param>
		''' <remarks></remarks>
		Private Shared Sub InitResourceForm(ByVal target As ContainerControl, ByVal oToolTip As ToolTip)
			Dim oType As Type = target.GetType
			Dim namespaceName As String = oType.FullName

			' 処理対象がFormの場合はTextを初期化する
			If TypeOf (target) Is Form Then
				' The title key is the normalized full type name, which is also the prefix of
				' every control key on this screen.
				target.Text = My.Resources.ResourceManager.GetString(normalizeNamespace(namespaceName))
			End If
			InitResourceControls(namespaceName, target.Controls, oToolTip)
		End Sub

		''' <summary>
		''' Controlの初期処理をリソースに反映する
		''' </summary>
		''' <param name="targets">対象のControlのコレクション</param>
		''' <param name="oToolTip">対象のToolTip</param>
		''' <param name="parentName">親コントロール名</param>
		''' <remarks></remarks>
		Private Shared Sub InitResourceControls(ByVal parentName As String, ByVal targets As Control.ControlCollection, ByVal oToolTip As ToolTip)
			If targets Is Nothing Then
				Return
			End If
			Dim oType As Type

			Dim namespaceName, tooltipName As String
			Dim target As Control
			For Each target In targets
				' An embedded Form and everything inside it are skipped and get no resource text
				' or tooltips from this pass.
				If TypeOf (target) Is Form Then
					Continue For
				End If
				oType = target.GetType
				If TypeOf (target) Is MenuStrip Then
					Dim menuStrip As MenuStrip = CType(target, MenuStrip)
					' Strip items are keyed as the parent key plus the item name; the strip's own
					' name is not part of the key.
					InitResourceToolStripItem(parentName, menuStrip.Items, oToolTip)
				End If
				If TypeOf (target) Is ToolStrip Then
					Dim toolStrip As ToolStrip = CType(target, ToolStrip)
					InitResourceToolStripItem(parentName, toolStrip.Items, oToolTip)
				End If

				If TypeOf (target) Is SplitterPanel Then
					' Both panels of a SplitContainer use "SplitterPanel" in the key, so controls
					' in either panel share one prefix, for example
					' "UI_Foo_split1_SplitterPanel_btnOk".
					namespaceName = parentName & Type.Delimiter & "SplitterPanel"
				Else
					namespaceName = parentName & Type.Delimiter & target.Name
				End If
				' Dots become underscores: btnOk inside panel1 of UI.Foo reads
				' "UI_Foo_panel1_btnOk", and its tooltip reads "UI_Foo_panel1_btnOk_ToolTip".
				If isResourceTarget(oType) Then
					target.Text = My.Resources.ResourceManager.GetString(normalizeNamespace(namespaceName))
				End If
				If isTooltipTarget(oType) Then
					tooltipName = My.Resources.ResourceManager.GetString(normalizeNamespace(namespaceName & ".ToolTip"))
					' oToolTip must not be Nothing once any tooltip-target control is present in
					' the tree.
					oToolTip.SetToolTip(target, tooltipName)
				End If
				' The extended key is passed down, so nested names accumulate level by level.
				InitResourceControls(namespaceName, target.Controls, oToolTip)
			Next
		End Sub

		''' <summary>
		''' ToolSstripItemの初期処理をリソースに反映する
		''' </summary>
		''' <param name="parentName">親コントロール名</param>
		''' <param name="targets">対象のToolStripItemのコレクション</param>
		''' <param name="oToolTip">対象のToolTip</param>
		''' <remarks></remarks>
		Private Shared Sub InitResourceToolStripItem(ByVal parentName As String, ByVal targets As ToolStripItemCollection, ByVal oToolTip As ToolTip)
			If targets Is Nothing Then
				Return
			End If
			Dim targetName As String
			Dim textName As String
			Dim target As ToolStripItem
			For Each target In targets
				' Every item uses the same parentName, so items nested in drop-downs are keyed as
				' if they were top level; two items with the same Name at different depths read
				' the same resource.
				targetName = parentName & "." & target.Name
				textName = My.Resources.ResourceManager.GetString(normalizeNamespace(targetName))
				' Unlike controls, items of any type get their Text replaced, with no type-name
				' filter and no tooltip.
				target.Text = textName
				If TypeOf (target) Is ToolStripMenuItem Then
					Dim dropdown As ToolStripMenuItem = CType(target, ToolStripMenuItem)
					InitResourceToolStripItem(parentName, dropdown.DropDownItems, oToolTip)
				End If
			Next
		End Sub

		''' <summary>
		''' リソースに値を設定する対象かどうか判定する
		''' </summary>
		''' <param name="oTargetType">確認するコントロールの型</param>
		''' <returns>リソースに値を設定する対象の場合にTrue</returns>
		''' <remarks></remarks>
		Private Shared Function isResourceTarget(ByVal oTargetType As Type) As Boolean
			If resourceTagetNames.Contains(oTargetType.Name) Then
				Return True
			End If
			Return False
		End Function

		''' <summary>
		''' リソースにツールチップを設定する対象かどうか判定する
		''' </summary>
		''' <param name="oTargetType">確認するコントロールの型</param>
		''' <returns>リソースにツールチップを設定する対象の場合にTrue</returns>
		''' <remarks></remarks>
		Private Shared Function isTooltipTarget(ByVal oTargetType As Type) As Boolean
			If tooltipTargetnames.Contains(oTargetType.Name) Then
				Return True
			End If
			Return False
		End Function

		''' <summary>
		''' リソース用に名称を処理する
		''' </summary>
		''' <param name="target">処理対象の名称</param>
		''' <returns>リソース用に処理された名称</returns>
		''' <remarks></remarks>
		Private Shared Function normalizeNamespace(ByVal target As String) As String
			Dim result As String = target
			' The product prefix is removed, then dots become underscores.
			' "DRADEVIO.bt.psda.Core.DeviceManager.UI.Foo.btnOk" gives "UI_Foo_btnOk".
			If target.StartsWith("DRADEVIO.bt.psda.Core.DeviceManager.") Then
				result = result.Substring("DRADEVIO.bt.psda.Core.DeviceManager.".Length)
			End If
			' Names without the prefix still have their dots replaced, so "Other.Form1" gives
			' "Other_Form1".
			Return result.Replace("."c, "_"c)
		End Function

#End Region

	End Class

	''' <summary>
	''' Key and label pair for list controls. ToString returns the label, so a ComboBox or ListBox
	''' without a DisplayMember shows Label while Key carries the value.
	''' </summary>
	Public Class CListItem
		Private m_Key As String
		Private m_Label As String

		Public Sub New(ByVal key As String, ByVal label As String)
			m_Key = key
			m_Label = label
		End Sub

		Public Property Key() As String
			Get
				Return m_Key
			End Get
			Set(ByVal Value As String)
				m_Key = Value
			End Set
		End Property

		Public Property Label() As String
			Get
				Return m_Label
			End Get
			Set(ByVal Value As String)
				m_Label = Value
			End Set
		End Property


		Public Overrides Function ToString() As String
			Return m_Label
		End Function

	End Class

End Namespace
