' Builds toolstrip labels, menu items and buttons for launcher entries and gives menu items
' generated keyboard access keys. The shared constructor reads the main menu captions from
' resources, takes the character after '&' in each, and strips those characters from the pool of
' candidate keys, so generated keys avoid ones those menus already use. setAccKey picks a key from
' the pool by the caller's index, and the CreateMenuItem overloads pass their accIndex straight to
' it. Each created item keeps its source object, or for help its path, in Tag.
Namespace UI.Launcher
    Public Class CUIUtility
        ''' <summary>
        ''' Candidate access keys, indexed by accIndex. The shared constructor shrinks this pool,
        ''' which shifts later indexes: with F and T removed, index 5 yields "G" instead of "F".
        ''' </summary>
        Private Shared m_AccKeyList As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890"

#Region "UIにてすでに使用しているキー(& で指定)"


        ''' <summary>
        ''' Any exception is swallowed. GetString returns Nothing for a missing name, so getAccKey's
        ''' IndexOf would throw. Because removal starts only after every caption is read, a failure
        ''' leaves the full pool unchanged.
        ''' </summary>
        Shared Sub New()
            Try

                Dim resNames As String() = {
                    "UI_MDIMain_MDIMainForm_FileMenu",
                    "UI_Launcher_LauncherView_FunctionToolStripMenuItem",
                    "UI_MDIMain_MDIMainForm_ToolsMenu",
                    "UI_MDIMain_MDIMainForm_WindowsMenu",
                    "UI_MDIMain_MDIMainForm_HelpMenu"
                    }
                Dim usedKeyList As New List(Of String)
                For Each resname As String In resNames
                    usedKeyList.Add(getAccKey(My.Resources.Resources.ResourceManager.GetString(resname)))
                Next
                ' Empty entries are skipped because String.Replace rejects an empty search string.
                ' Replace removes every occurrence, and keys are uppercased to match the uppercase
                ' pool.
                For Each i As String In usedKeyList
                    If i.Length > 0 Then m_AccKeyList = m_AccKeyList.Replace(i, "")
                Next
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Returns the uppercased character after the first '&amp;', so "&amp;File" gives "F" and a
        ''' caption without '&amp;' gives "". A trailing '&amp;' makes Substring throw.
        ''' </summary>
        Private Shared Function getAccKey(ByVal resource As String) As String
            Dim idx As Integer = resource.IndexOf("&"c)
            If idx >= 0 Then
                Return resource.Substring(idx + 1, 1).ToUpper()
            End If
            Return ""
        End Function
#End Region


#Region "UI Menu Factory"
        ''' <summary>
        ''' ラベルの作成  android探索効果に使用
        ''' </summary>
        ''' <param name="label">ラベル名</param>
        ''' <returns></returns>
        Public Shared Function CreateToolStripLabel(ByVal label As String) As ToolStripLabel
            Dim toolstripitem As New ToolStripLabel(label)
            Return toolstripitem
        End Function

        ''' <summary>
        ''' Actionのメニュー作成
        ''' </summary>
        ''' <param name="action">アクションのバンドル情報</param>
        ''' <param name="imageFileName">表示イメージパス</param>
        ''' <returns></returns>
        Public Shared Function CreateMenuItem(ByVal action As plugin.loader.proxyclass.CAction, ByVal imageFileName As String, ByVal accIndex As Integer) As ToolStripMenuItem

            Dim toolstripitem As New ToolStripMenuItem
            toolstripitem.Text = setAccKey(action.label, accIndex)
            toolstripitem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ' Image.FromFile throws if the file can't be loaded, and nothing here catches it.
            toolstripitem.Image = Image.FromFile(imageFileName)
            toolstripitem.ImageAlign = ContentAlignment.MiddleLeft
            toolstripitem.TextImageRelation = TextImageRelation.ImageBeforeText
            toolstripitem.TextAlign = ContentAlignment.MiddleLeft

            toolstripitem.ToolTipText = ""
            toolstripitem.Tag = action
            Return toolstripitem
        End Function
        ''' <summary>
        ''' Extensionのメニュー作成
        ''' </summary>
        ''' <param name="extension">メニューバンドル情報</param>
        ''' <param name="accIndex"></param>
        ''' <returns></returns>
        Public Shared Function CreateMenuItem(ByVal extension As plugin.loader.proxyclass.CExtension, ByVal accIndex As Integer) As ToolStripMenuItem

            Dim toolstripitem As New ToolStripMenuItem
            toolstripitem.Text = setAccKey(extension.hook.label, accIndex)
            toolstripitem.ToolTipText = ""
            toolstripitem.Tag = extension
            Return toolstripitem
        End Function

        ''' <summary>
        ''' ヘルプ用メニューバンドル情報
        ''' </summary>
        ''' <param name="helpmanifest">メニューバンドル情報</param>
        ''' <param name="accIndex"></param>
        ''' <returns></returns>
        Public Shared Function CreateMenuItem(ByVal helpmanifest As plugin.loader.proxyclass.CHelp, ByVal accIndex As Integer) As ToolStripMenuItem

            Dim toolstripitem As New ToolStripMenuItem
            toolstripitem.Text = setAccKey(helpmanifest.label, accIndex)
            toolstripitem.ToolTipText = ""
            ' Unlike the other overloads, Tag holds the FullPath string rather than the CHelp
            ' object.
            toolstripitem.Tag = helpmanifest.FullPath
            Return toolstripitem
        End Function

        ''' <summary>
        ''' No access key is assigned. Five leading spaces precede the label, and the default action
        ''' also gets LABEL_DEFAULT_MARK before its label and LABEL_DEFAULTLAUNCH after its tooltip.
        ''' </summary>
        Public Shared Function CreateToolStripButton(ByVal action As plugin.loader.proxyclass.CAction, ByVal imageFileName As String, Optional ByVal isDefault As Boolean = False) As ToolStripItem
            Dim toolstripitem As ToolStripItem = New ToolStripButton
            If isDefault Then
                toolstripitem.Text = String.Format("     {0}", My.Resources.Resources.LABEL_DEFAULT_MARK & action.label)
            Else
                toolstripitem.Text = String.Format("     {0}", action.label)
            End If
            toolstripitem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            toolstripitem.Image = Image.FromFile(imageFileName)
            toolstripitem.ImageAlign = ContentAlignment.MiddleLeft
            toolstripitem.TextImageRelation = TextImageRelation.ImageBeforeText
            toolstripitem.TextAlign = ContentAlignment.MiddleLeft
            ' This overrides the ImageBeforeText set two lines up, so the text is drawn over the
            ' image.
            toolstripitem.TextImageRelation = TextImageRelation.Overlay

            If isDefault Then
                toolstripitem.ToolTipText = action.tooltip & My.Resources.Resources.LABEL_DEFAULTLAUNCH
            Else
                toolstripitem.ToolTipText = action.tooltip
            End If
            toolstripitem.Tag = action
            Return toolstripitem
        End Function
#End Region


        ''' <summary>
        ''' アクセスキーを設定する。
        ''' (&で指定されている部分以外に設定する)
        ''' </summary>
        ''' <param name="target"></param>
        ''' <param name="accindex"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function setAccKey(target As String, accindex As Integer) As String
            ' Checks run in order: an empty or null target gives "", an index outside the pool
            ' returns the target unchanged, and a target that already has '&' is also returned
            ' unchanged. With the full pool, setAccKey("Save", 0) gives "Save(&A)", and
            ' setAccKey("Save", 40) gives "Save" because the pool holds at most 36 keys.
            Try
                If target Is Nothing OrElse target.Length = 0 Then
                    Return ""
                End If
                If accindex >= m_AccKeyList.Length OrElse accindex < 0 Then
                    Return target
                End If
                If target.IndexOf("&"c) >= 0 Then
                    Return target
                End If
                Dim key As String = m_AccKeyList.Substring(accindex, 1)
                If target.EndsWith("...") Then
                    ' The key goes before the ellipsis, so "Open..." at index 1 gives
                    ' "Open(&B)...". Replace drops every "...", not only the trailing one.
                    Return String.Format("{0}(&{1})...", target.Replace("...", ""), key.ToUpper())
                Else
                    Return String.Format("{0}(&{1})", target, key.ToUpper())
                End If
            Catch ex As Exception
                Return target
            End Try
        End Function
    End Class
End Namespace
