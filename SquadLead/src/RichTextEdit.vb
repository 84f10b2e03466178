''' <summary>
''' Extends RichTextBox with a right-click menu for clipboard actions, formatting, colors,
''' indentation, search, undo and redo, word wrap, full-screen editing and inserted text blocks,
''' plus a grey hint label and a dirty flag. The constructor builds the menu items and wires the
''' generated ones (colors, text styles, text blocks) to shared handlers. Those handlers tell the
''' clicked item apart by its caption or by its position in its drop-down. KeyDown repeats part of
''' the menu as shortcuts, and F3 reuses the search string kept in FNDTXT by the Find item. The hint
''' label lives inside the box and is shown or hidden by the focus and text-change handlers
''' according to EnableShadow and whether the text is empty. Custom text blocks are fetched from a
''' database query when their item is clicked.
''' </summary>
Friend Class RichTextEdit
    Inherits RichTextBox
#Region "Fields"
    ''' <summary>
    ''' Last search string, set through the Find item or Ctrl+F and reused by F3 to continue
    ''' searching after the current selection.
    ''' </summary>
    Friend FNDTXT As String = ""
    Friend REPTXT As String = ""
    ''' <summary>
    ''' Created with the control; the constructor fills it and makes it this box's ContextMenuStrip.
    ''' </summary>
    Friend WithEvents ctxMain As New ContextMenuStrip
    Friend WithEvents CutItem As ToolStripMenuItem
    Friend WithEvents CopyItem As ToolStripMenuItem
    Friend WithEvents PasteItem As ToolStripMenuItem
    Friend WithEvents SelectAllItem As ToolStripMenuItem
    Friend WithEvents BulletItem As ToolStripMenuItem
    Friend WithEvents FindItem As ToolStripMenuItem
    Friend WithEvents UndoItem As ToolStripMenuItem
    Friend WithEvents RedoItem As ToolStripMenuItem
    Friend WithEvents TextStyle As ToolStripMenuItem
    Friend WithEvents TextColorItem As ToolStripMenuItem
    Friend WithEvents TextBackColor As ToolStripMenuItem
    Friend WithEvents FontItem As ToolStripMenuItem
    Friend WithEvents IndentLeft As ToolStripMenuItem
    Friend WithEvents IndentRight As ToolStripMenuItem
    Friend WithEvents BlockText As ToolStripMenuItem
    Friend WithEvents OpenFullScreen As ToolStripMenuItem
    Friend WithEvents WordWrapItem As ToolStripMenuItem
    ''' <summary>
    ''' Hint label placed inside the box; its caption comes from ShadowText and its visibility from
    ''' EnableShadow and the focus and text handlers.
    ''' </summary>
    Friend WithEvents ShadowControl As Label
    ''' <summary>
    ''' Palette shared by both color menus: a clicked item's position in its drop-down is its index
    ''' here, and the last entry stands for the Others item, which opens a color dialog instead.
    ''' </summary>
    Friend MyColors As New List(Of Color)
    ''' <summary>
    ''' Last color picked in a color dialog, shared by the text and back color menus so either
    ''' dialog opens on the previous pick.
    ''' </summary>
    Private OtherColor As Color
#End Region

#Region "Full screen edit for maximum editing"
    ''' <summary>
    ''' No separate field: reading and writing go straight to the visibility of the Full screen menu
    ''' item, so that item must already exist.
    ''' </summary>
    Public Property ExpNeeded() As Boolean
        Get
            Return OpenFullScreen.Visible
        End Get
        Set(ByVal value As Boolean)
            OpenFullScreen.Visible = value
        End Set
    End Property
#End Region

#Region "Shadow Text"
    ''' <summary>
    ''' Scratch variable reused while building menu items; each item keeps its own handler after the
    ''' variable moves on.
    ''' </summary>
    Dim it As ToolStripItem
    Private exp As FullScreenEdit
    Private _ShadowText As String
    Public Property ShadowText() As String
        Get
            Return _ShadowText
        End Get
        Set(ByVal value As String)
            _ShadowText = value
            ' The hint shows the value in brackets, for example "Name" appears as "[Name]".
            ShadowControl.Text = "[" & value & "]"
        End Set
    End Property

    Private _EnableShadow As Boolean
    Public Property EnableShadow() As Boolean
        Get
            Return _EnableShadow
        End Get
        Set(ByVal value As Boolean)
            _EnableShadow = value
            ' Visibility is set directly here; later focus and text events may hide or show the
            ' label again.
            ShadowControl.Visible = value
        End Set
    End Property
#End Region

#Region "Dirty functionality"
    ''' <summary>
    ''' Set on every TextChanged, including text set from code; nothing in this class sets it back
    ''' to False.
    ''' </summary>
    Private _IsDirty As Boolean
    Public Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
        Set(ByVal value As Boolean)
            _IsDirty = value
        End Set
    End Property
#End Region

    Public Sub New()
        EnableAutoDragDrop = True
        ctxMain.ShowImageMargin = False
        CutItem = New ToolStripMenuItem("Cu&t")
        CopyItem = New ToolStripMenuItem("&Copy")
        PasteItem = New ToolStripMenuItem("&Paste")
        SelectAllItem = New ToolStripMenuItem("Select &all")
        BulletItem = New ToolStripMenuItem("&Bullet")
        TextStyle = New ToolStripMenuItem("Text st&yle")
        TextColorItem = New ToolStripMenuItem("Text c&olor")
        TextBackColor = New ToolStripMenuItem("Text &back color")
        FontItem = New ToolStripMenuItem("Fo&nt")
        IndentLeft = New ToolStripMenuItem("Indent &left")
        IndentRight = New ToolStripMenuItem("Indent ri&ght")
        FontItem = New ToolStripMenuItem("Fo&nt")
        FindItem = New ToolStripMenuItem("&Find text")
        UndoItem = New ToolStripMenuItem("&Undo")
        RedoItem = New ToolStripMenuItem("&Redo")
        WordWrapItem = New ToolStripMenuItem("&Word wrap")
        OpenFullScreen = New ToolStripMenuItem("Full &screen")
        BlockText = New ToolStripMenuItem("&Insert text block")

        ' The label is added to the box's own Controls and docked at the top, so it sits over the
        ' first line of text rather than beside the box.
        ShadowControl = New Label
        ShadowControl.AutoSize = True
        ShadowControl.BorderStyle = BorderStyle.None
        ShadowControl.BackColor = Color.LightGray
        ShadowControl.ForeColor = Color.Gray
        ShadowControl.Font = New Font("Verdana", 10, FontStyle.Regular, GraphicsUnit.Point)
        Me.Controls.Add(ShadowControl)
        ShadowControl.Dock = DockStyle.Top
        ShadowControl.Visible = EnableShadow
        ' The order of this array is the order in which the items appear in the menu.
        ctxMain.Items.AddRange(New ToolStripMenuItem() {CutItem, CopyItem, PasteItem, BlockText, SelectAllItem, BulletItem, TextStyle, TextColorItem, TextBackColor, FontItem, IndentRight, IndentLeft, FindItem, UndoItem, UndoItem, RedoItem, WordWrapItem, OpenFullScreen})
        Me.ContextMenuStrip = ctxMain
        ' Both the control font and the selection font come from the saved setting, so text typed
        ' into an empty box uses it too.
        Font = My.Settings.RichFont
        SelectionFont = My.Settings.RichFont
        ' Nine named colors plus OtherColor as the tenth entry, which the loops below caption as
        ' Others.
        MyColors.AddRange(New Color() {Color.Black, Color.Red, Color.Blue, Color.DarkRed, Color.DarkGreen, Color.DarkBlue, Color.DarkMagenta, Color.Yellow, Color.DarkCyan, OtherColor})
        ' Items 0 to 8 are captioned with the color's name, for example index 3 shows DarkRed; the
        ' last index, 9, is captioned Others.
        For iColor As Integer = 0 To MyColors.Count - 1
            If iColor < MyColors.Count - 1 Then
                it = New ToolStripMenuItem(MyColors(iColor).Name) ' set text of  menu item
            Else
                it = New ToolStripMenuItem("Others")
            End If
            AddHandler it.Click, AddressOf ClickedColor
            TextColorItem.DropDownItems.Add(it)
        Next
        ' Same captions again for the back color menu, wired to its own handler.
        For iColor As Integer = 0 To MyColors.Count - 1
            If iColor < MyColors.Count - 1 Then
                it = New ToolStripMenuItem(MyColors(iColor).Name) ' set text of  menu item
            Else
                it = New ToolStripMenuItem("Others")
            End If
            AddHandler it.Click, AddressOf ClickedBackColor
            TextBackColor.DropDownItems.Add(it)
        Next
        it = New ToolStripMenuItem("&Date and time")
        AddHandler it.Click, AddressOf SetDateText
        BlockText.DropDownItems.Add(it)
        it = New ToolStripMenuItem("Draw &line")
        AddHandler it.Click, AddressOf DrawLine
        BlockText.DropDownItems.Add(it)
        ' One item per entry of ComFun.CustomValCollection as it stands when the control is built;
        ' the entry becomes the caption, which SetCustomText later uses as the label to look up.
        For iColor As Integer = 0 To ComFun.CustomValCollection.Count - 1
            it = New ToolStripMenuItem(ComFun.CustomValCollection(iColor)) ' set text of  menu item
            AddHandler it.Click, AddressOf SetCustomText
            BlockText.DropDownItems.Add(it)
        Next
        ' All five style items share SetFontStyle, which matches them by caption including the
        ' ampersand, so these captions and its Case labels must stay identical.
        it = New ToolStripMenuItem("&Regular")
        AddHandler it.Click, AddressOf SetFontStyle
        TextStyle.DropDownItems.Add(it)
        it = New ToolStripMenuItem("&Bold")
        AddHandler it.Click, AddressOf SetFontStyle
        TextStyle.DropDownItems.Add(it)
        it = New ToolStripMenuItem("&Italic")
        AddHandler it.Click, AddressOf SetFontStyle
        TextStyle.DropDownItems.Add(it)
        it = New ToolStripMenuItem("&Strikethrough")
        AddHandler it.Click, AddressOf SetFontStyle
        TextStyle.DropDownItems.Add(it)
        it = New ToolStripMenuItem("&Underline")
        AddHandler it.Click, AddressOf SetFontStyle
        TextStyle.DropDownItems.Add(it)
    End Sub

    ''' <summary>
    ''' Sets a style from the Text style menu by keeping some bits of the current style and adding
    ''' one. And binds tighter than Or, so for Bold the result is the current Italic, Strikeout and
    ''' Underline bits plus Bold. The menu only sets a style, never clears it; Regular keeps just
    ''' Strikeout and Underline, so a Bold Underline selection becomes Underline.
    ''' </summary>
    Private Sub SetFontStyle(ByVal sender As Object, ByVal e As EventArgs)
        Dim CFont As Font = SelectionFont
        ' SelectionFont is Nothing when the selection spans more than one font; the style is then
        ' left unchanged.
        If CFont Is Nothing Then Exit Sub
        Dim T As String = DirectCast(sender, ToolStripMenuItem).Text

        Select Case T
            Case "&Regular"
                SelectionFont = New Font(CFont, CFont.Style And FontStyle.Strikeout Or (CFont.Style And FontStyle.Underline Or FontStyle.Regular))
            Case "&Bold"
                SelectionFont = New Font(CFont, CFont.Style And FontStyle.Italic Or (CFont.Style And FontStyle.Strikeout Or CFont.Style And FontStyle.Underline Or FontStyle.Bold))
            Case "&Italic"
                SelectionFont = New Font(CFont, CFont.Style And FontStyle.Bold Or (CFont.Style And FontStyle.Strikeout Or CFont.Style And FontStyle.Underline Or FontStyle.Italic))
            Case "&Strikethrough"
                SelectionFont = New Font(CFont, CFont.Style And FontStyle.Bold Or (CFont.Style And FontStyle.Italic Or CFont.Style And FontStyle.Underline Or FontStyle.Strikeout))
            Case "&Underline"
                SelectionFont = New Font(CFont, CFont.Style And FontStyle.Bold Or (CFont.Style And FontStyle.Italic Or CFont.Style And FontStyle.Strikeout Or FontStyle.Underline))
        End Select
    End Sub

    Private Sub SetDateText(ByVal sender As Object, ByVal e As EventArgs)
        ' Replaces the selection with day, abbreviated month name, four-digit year and 24-hour
        ' hours and minutes.
        SelectedText = Format(Date.Now, "dd-MMM-yyyy HH:mm")
    End Sub
    Dim dashedline = "-----------------------------------------------------------------------"
    Private Sub DrawLine(ByVal sender As Object, ByVal e As EventArgs)
        ' Replaces the selection with a fixed row of dashes.
        SelectedText = dashedline
    End Sub
    ''' <summary>
    ''' Inserts a stored rich-text block whose label equals the caption of the clicked item.
    ''' </summary>
    Private Sub SetCustomText(ByVal sender As Object, ByVal e As EventArgs)
        Dim T As String = DirectCast(sender, ToolStripMenuItem).Text
        Dim sqlstring As String
        Try
            S(StatusMessage.Getting_custom_values)
            ' Matches rows owned by the logged-in user, or marked generic for the selected
            ' project, that carry the given label; the named parameters are bound below.
            sqlstring = "SELECT  TEXT  FROM FACTUALDATA.CUSTOMTEXT WHERE (USERID=:userid OR (ISGENERIC=TRUE AND PROJECT=:project)) AND LABEL=:label"
            CMD.CommandText = sqlstring
            ' CMD is not local to this method, so its parameters are cleared before binding and
            ' again after reading.
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("userid", WHOLOGGEDIN)
            CMD.Parameters.AddWithValue("project", Selected_project)
            CMD.Parameters.AddWithValue("label", T)
            RDR = CMD.ExecuteReader()
            ' Each row's bytes go through DecompressBytes and the resulting RTF replaces the
            ' selection, so several matching rows are inserted one after another.
            While RDR.Read()
                SelectedRtf = DecompressBytes(CType(RDR.Item(0), Byte()))
            End While
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the clicked item's position in the Text color drop-down and uses it to index MyColors.
    ''' For example DarkGreen is item 4, 4 &lt; 9, so it is applied at once; Others is item 9, fails
    ''' the test and opens a ColorDialog seeded with OtherColor, where OK applies and remembers the
    ''' choice and Cancel changes nothing.
    ''' </summary>
    Private Sub ClickedColor(ByVal sender As Object, ByVal e As EventArgs)
        Dim iColor As Integer
        If TextColorItem.DropDownItems.Contains(DirectCast(sender, ToolStripMenuItem)) Then
            iColor = TextColorItem.DropDownItems.IndexOf(DirectCast(sender, ToolStripMenuItem))
        End If
        If iColor < MyColors.Count - 1 Then
            SelectionColor = MyColors(iColor)
        Else
            Dim Clr As New ColorDialog
            Clr.Color = OtherColor
            If Clr.ShowDialog = DialogResult.OK Then
                SelectionColor = Clr.Color
                OtherColor = Clr.Color
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like ClickedColor for the back color drop-down and shares OtherColor with it.
    ''' </summary>
    Private Sub ClickedBackColor(ByVal sender As Object, ByVal e As EventArgs)
        Dim iColor As Integer
        If TextBackColor.DropDownItems.Contains(DirectCast(sender, ToolStripMenuItem)) Then
            iColor = TextBackColor.DropDownItems.IndexOf(DirectCast(sender, ToolStripMenuItem))
        End If
        If iColor < MyColors.Count - 1 Then
            SelectionBackColor = MyColors(iColor)
        Else
            Dim Clr As New ColorDialog
            Clr.Color = OtherColor
            If Clr.ShowDialog = DialogResult.OK Then
                SelectionBackColor = Clr.Color
                OtherColor = Clr.Color
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs each time the menu opens, so the enabled states follow the current clipboard, selection
    ''' and undo history.
    ''' </summary>
    Private Sub ctxMain_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxMain.Opening
        If Clipboard.ContainsData(DataFormats.Rtf) Or Clipboard.ContainsData(DataFormats.Text) Then
            PasteItem.Enabled = True
        Else
            PasteItem.Enabled = False
        End If
        ' Cut and Copy are enabled only while the selection has RTF content.
        If SelectedRtf = "" Then
            CutItem.Enabled = False
            CopyItem.Enabled = False
        Else
            CutItem.Enabled = True
            CopyItem.Enabled = True
        End If
        If CanUndo Then
            UndoItem.Enabled = True
        Else
            UndoItem.Enabled = False
        End If
        If CanRedo Then
            RedoItem.Enabled = True
        Else
            RedoItem.Enabled = False
        End If
        ' The check mark mirrors the current WordWrap setting.
        WordWrapItem.Checked = WordWrap
    End Sub
    Private Sub PasteItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteItem.Click
        ' RTF is tried before plain text so pasted formatting is kept.
        If Clipboard.ContainsData(DataFormats.Rtf) Then
            SelectedRtf = Clipboard.GetData(DataFormats.Rtf)
        ElseIf Clipboard.ContainsData(DataFormats.Text) Then
            SelectedText = Clipboard.GetData(DataFormats.Text)
        End If
    End Sub
    Private Sub CutItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutItem.Click
        ' Only the RTF format is placed on the clipboard; clearing SelectedRtf afterwards deletes
        ' the selected content.
        Clipboard.SetData(DataFormats.Rtf, SelectedRtf)
        SelectedRtf = Nothing
    End Sub
    Private Sub CopyItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyItem.Click
        Clipboard.SetData(DataFormats.Rtf, SelectedRtf)
    End Sub
    Private Sub SelectAllItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllItem.Click
        SelectAll()
    End Sub
    Private Sub BulletItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BulletItem.Click
        ' Toggles bullet formatting of the selected paragraphs.
        If SelectionBullet Then
            SelectionBullet = False
        Else
            SelectionBullet = True
        End If
    End Sub
    Private Sub RichTextEdit_GotFocus(
    ByVal sender As Object,
    ByVal e As System.EventArgs) Handles Me.GotFocus
        ' The hint is hidden as soon as the box takes the focus.
        If EnableShadow Then
            ShadowControl.Hide()
        End If
    End Sub
    Private Sub RichTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any exception raised in this handler is skipped and execution goes on with the next
        ' statement.
        On Error Resume Next
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.B
                    If SelectionFont.Bold Then
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Italic Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Underline)))
                        SelectionFont = CF
                    Else
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Italic Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Underline Or FontStyle.Bold)))
                        SelectionFont = CF
                    End If
                Case Keys.F
                    FindItem_Click(sender, e)
                Case Keys.U
                    If SelectionFont.Underline Then
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Italic Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Bold)))
                        SelectionFont = CF
                    Else
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Italic Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Bold Or FontStyle.Underline)))
                        SelectionFont = CF
                    End If
                Case Keys.I
                    If SelectionFont.Italic Then
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Underline Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Bold)))
                        SelectionFont = CF
                    Else
                        Dim CF As New Font(SelectionFont, (SelectionFont.Style And FontStyle.Bold Or (SelectionFont.Style And FontStyle.Strikeout Or SelectionFont.Style And FontStyle.Underline Or FontStyle.Italic)))
                        SelectionFont = CF
                    End If
                ' Ctrl+Tab moves the selected paragraphs right by one pixel.
                Case Keys.Tab
                    SelectionIndent += 1
            End Select
        ElseIf e.Control Or e.Shift Then
            ' This branch is reached only without Ctrl, so Shift+Tab moves the paragraphs left by
            ' one pixel, and only while the indent is above zero.
            If e.KeyCode = Keys.Tab And Me.SelectionIndent > 0 Then
                SelectionIndent -= 1
            End If
        Else
            ' F3 moves the start past the current selection so the match already selected is not
            ' found again, then searches from there to the end and selects the next hit.
            If e.KeyCode = Keys.F3 Then
                If Not FNDTXT = "" Then
                    Me.SelectionStart = Me.SelectionStart + Me.SelectedText.Length
                    Find(FNDTXT, Me.SelectionStart, RichTextBoxFinds.None)
                End If
            End If
        End If
    End Sub
    Private Sub FindItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindItem.Click
        ' The prompt is prefilled with the last string; Cancel returns an empty string, which
        ' replaces the stored one so F3 then does nothing.
        FNDTXT = InputBox("Enter a string to find", "Find a string", FNDTXT)
        If Not FNDTXT = "" Then
            Find(FNDTXT)
        End If
    End Sub
    Private Sub RedoItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RedoItem.Click
        ' Checked first so the menu item does nothing when there is nothing to redo.
        If CanRedo Then Redo()
    End Sub
    Private Sub UndoItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UndoItem.Click
        If CanUndo Then Undo()
    End Sub
    Private Sub RichTextEdit_LostFocus(
     ByVal sender As Object,
     ByVal e As System.EventArgs) Handles Me.LostFocus
        ' On leaving the box the hint comes back only when it is enabled and the box is empty.
        If EnableShadow And Text = "" Then
            ShadowControl.Show()
        Else
            ShadowControl.Hide()
        End If
    End Sub
    Private Sub RichTextEdit_SelectionChanged(
     ByVal sender As Object,
     ByVal e As System.EventArgs) Handles Me.SelectionChanged
    End Sub
    Private Sub OpenFullScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenFullScreen.Click
        ' Opens a maximized FullScreenEdit given this box, modally; the call returns when that
        ' window closes.
        exp = New FullScreenEdit(Me, False)
        exp.WindowState = FormWindowState.Maximized
        exp.ShowDialog()
    End Sub
    Private Sub WordWrapItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WordWrapItem.Click
        WordWrap = Not WordWrap
    End Sub
    Private Sub FontItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FontItem.Click
        ' The dialog opens on the selection's font; OK applies the chosen font to the selection
        ' and Cancel leaves it.
        Dim FD As New FontDialog
        With FD
            .Font = SelectionFont
            If .ShowDialog = DialogResult.OK Then
                SelectionFont = .Font
            End If
        End With
    End Sub
    Private Sub IndentLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndentLeft.Click
        ' SelectionIndent is in pixels, so each click moves the selected paragraphs 12 pixels.
        SelectionIndent -= 12
    End Sub
    Private Sub IndentRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndentRight.Click
        SelectionIndent += 12
    End Sub
    ''' <summary>
    ''' Clicking the hint passes the focus to the box, whose GotFocus handler then hides the hint.
    ''' </summary>
    Private Sub ShadowControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShadowControl.Click
        Focus()
    End Sub
    Private Sub ShadowControl_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ShadowControl.GotFocus
        ' Focus is passed on to the box so the hint never keeps it.
        Focus()
    End Sub
    Private Sub RichTextEdit_TextChanged(
    ByVal sender As Object,
    ByVal e As System.EventArgs) Handles Me.TextChanged
        ' The hint shows only when the box does not have the focus, the text is empty and the hint
        ' is enabled.
        If EnableShadow And Not Focused And Me.Text = "" Then
            ShadowControl.Show()
        Else
            ShadowControl.Hide()
        End If
        ' Any change of text marks the contents as changed.
        IsDirty = True
    End Sub
End Class
