''' <summary>
''' Shows a project's documents, quick notes and today's meetings for the logged-in user, in two
''' trees and a clock control. LoadDocuments first calls LoadDocTypes to build one root per document
''' type, then adds one child per document whose text and Tag hold its name and version; the open,
''' read and remove handlers read these back from the selected child. LoadNotes works the same way,
''' calling LoadResources for one root per project member and then querying each member's notes.
''' Every query reuses the shared CMD, CON and RDR objects, so each method clears parameters, sets
''' text and connection, and closes the reader before the next query runs. The context menus'
''' Opening handlers enable items by selection and user type.
''' </summary>
Class DocumentMeetingsnNotes

    ''' <summary>
    ''' Open the selected document
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tvwDocuments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwDocuments.DoubleClick
        ' Roots are document types, so only a child node stands for a document.
        If tvwDocuments.SelectedNode Is Nothing Then Exit Sub
        If tvwDocuments.SelectedNode.Parent Is Nothing Then Exit Sub
        Try
            ' The name is the node text cut before the last "(" and the version is the node's Tag.
            Dim FormDocument As New Documents(True, tvwDocuments.SelectedNode.Text.Substring(0, tvwDocuments.SelectedNode.Text.LastIndexOf("(")).Trim, CStr(tvwDocuments.SelectedNode.Tag))
            FormDocument.MdiParent = newMain
            FormDocument.Show()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Load todays meetings
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadTodaysMeetings()
        Try
            ' Earlier entries are cleared so a reload does not add to them.
            Lister1.ClearMeetings()
            S(StatusMessage.Loading_todays_meetings)
            ' Participants are held as a comma-separated list, so the four tests match the user
            ' in the middle, at the end, at the start or alone in it. Today's date comes from the
            ' local clock and is written into the SQL as yyyy-MM-dd.
            Dim myCMD As String = "SELECT  DATETIME,ENDTIME FROM FACTUALDATA.MEETINGS WHERE ((CHAIREDBY=@loggeduser OR  PARTICIPANTS LIKE '%,' || @loggeduser || ',%' OR PARTICIPANTS LIKE '%,' || @loggeduser OR PARTICIPANTS LIKE @loggeduser || ',%' OR PARTICIPANTS=@loggeduser)) AND DATE(DATETIME)='" & Format(Date.Now, "yyyy-MM-dd") & "' AND PROJECT=@project ORDER BY DATETIME desc"
            CMD.Parameters.Clear()
            CMD.Connection = CON
            CMD.CommandText = myCMD
            CMD.Parameters.AddWithValue("@loggeduser", WHOLOGGEDIN)
            CMD.Parameters.AddWithValue("@project", Selected_project)
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                Dim startTime As Date = CDate(RDR.Item(0))
                Dim endTime As Date = CDate(RDR.Item(1))
                ' DateDiff returns the second date minus the first, so a 09:30 to 10:15 meeting
                ' gives -45; Math.Abs turns it into 45 minutes, passed with "09:30".
                Lister1.SelectTime(Format(startTime, "HH:mm"), Math.Abs(DateDiff(DateInterval.Minute, endTime, startTime)))
            Loop
            ' The reader must be closed here because the same command and reader serve every later
            ' query.
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try

    End Sub


    Private Sub ctxDocuments_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxDocuments.Opening
        ' Add New starts enabled, and only the empty-tree or no-selection case turns it off.
        tlstpAddNew.Enabled = True
        If tvwDocuments.Nodes.Count = 0 Or tvwDocuments.SelectedNode Is Nothing Then
            tlstpAddNew.Enabled = False
            tlstpOpenDetails.Enabled = False
            tlstpRemove.Enabled = False
            tlstpOpenRead.Enabled = False
        ElseIf tvwDocuments.SelectedNode.Parent Is Nothing Or UserIs = UserType.Undefined Then
            tlstpOpenDetails.Enabled = False
            tlstpRemove.Enabled = False
            tlstpOpenRead.Enabled = False
        ElseIf UserIs = UserType.ProjectUser Then
            tlstpOpenDetails.Enabled = True
            tlstpRemove.Enabled = False
            tlstpOpenRead.Enabled = True
        Else
            tlstpOpenDetails.Enabled = True
            tlstpRemove.Enabled = True
            tlstpOpenRead.Enabled = True
        End If


        ' This block overrides the Remove setting above. For these four user types Remove is
        ' always off; for any other type it is turned on when a child node is selected, while a
        ' root or no selection leaves it as the first block set it, which is off.
        If UserIs = UserType.PrivilegedUser Or UserIs = UserType.ProjectUser Or UserIs = UserType.Undefined Or UserIs = UserType.SuperAdmin Then
            tlstpRemove.Enabled = False
        Else
            If tvwDocuments.SelectedNode Is Nothing = False Then
                If tvwDocuments.SelectedNode.Parent Is Nothing Then Exit Sub
                tlstpRemove.Enabled = True
            End If
        End If

    End Sub

    Private Sub tlstpAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstpAddNew.Click
        Try
            ' A new document starts at version "1.0" with an empty name, and False where opening
            ' an existing one passes True.
            Dim FormDocument As New Documents(False, "", "1.0")
            FormDocument.MdiParent = newMain
            FormDocument.Show()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub tlstpOpenDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstpOpenDetails.Click
        Try
            ' Reuses the double-click handler, so its root-node and no-selection checks apply here
            ' too.
            tvwDocuments_DoubleClick(sender, e)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub tvwDocuments_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwDocuments.MouseClick
        ' A right-click does not move the selection by default, so the node under the pointer is
        ' selected before ctxDocuments_Opening reads SelectedNode. On empty space ht.Node is
        ' Nothing, which clears the selection and disables the menu items.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As TreeViewHitTestInfo = tvwDocuments.HitTest(e.X, e.Y)
            Me.tvwDocuments.SelectedNode = ht.Node
        End If
    End Sub

    ''' <summary>
    ''' Remove document
    ''' </summary>
    ''' <param name="sender"> </param>
    ''' <param name="e"> </param>
    ''' <remarks></remarks>
    Private Sub tlstpRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstpRemove.Click
        Try
            ' Nothing is deleted unless the user confirms.
            If Not ConfirmDelete(ItemType.Module_document) Then Exit Sub
            S(StatusMessage.Deleting_Selected_Document)
            Dim selecteddocument As String, selecteddocumentVersion As String, selectedproject As String = Selected_project
            ' ctxDocuments_Opening enables Remove only while a child node is selected, so the text
            ' here has the "(size K)" suffix. The trailing space is trimmed when the parameter is
            ' added.
            selecteddocument = tvwDocuments.SelectedNode.Text.Substring(0, tvwDocuments.SelectedNode.Text.LastIndexOf("("))
            selecteddocumentVersion = CStr(tvwDocuments.SelectedNode.Tag)
            Dim myCMD As String = "DELETE FROM FACTUALDATA.PROJDOCS WHERE PROJECT=@project  AND DOCUMENTNAME=@documentname AND VERSION=@version"
            CMD.Parameters.Clear()
            CMD.CommandText = myCMD
            CMD.Parameters.AddWithValue("@project", selectedproject.Trim)
            CMD.Parameters.AddWithValue("@documentname", selecteddocument.Trim)
            CMD.Parameters.AddWithValue("@version", selecteddocumentVersion.Trim)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            ' The trees are rebuilt through the main form so the deleted node disappears.
            newMain.RefreshDocs()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Load all project quick notes
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadNotes()
        Try
            LoadResources()
            S(StatusMessage.Getting_all_notes)

            ' {0} is filled with a literal condition for each member, while project and creator
            ' stay parameters.
            Dim myCmd As String = "SELECT NOTEID,SUMMARY,ISPUBLIC,CREATOR,LASTUPTID " & _
                " FROM FACTUALDATA.QUICKNOTES WHERE PROJECT=@project AND CREATOR=@creator" & _
                " AND (ISPUBLIC={0}) ORDER BY SUMMARY"
            Dim createdNode As TreeNode
            For getresourceindex As Integer = 0 To tvwQuicknotes.Nodes.Count - 1
                ' For the logged-in user's own node the condition becomes "ISPUBLIC=False OR
                ' ISPUBLIC=True", which matches all of that user's notes. For any other member it
                ' becomes "ISPUBLIC=True", which shows only their public notes.
                If tvwQuicknotes.Nodes(getresourceindex).Text = WHOLOGGEDIN Then
                    CMD.CommandText = String.Format(myCmd, "False OR ISPUBLIC=True")
                Else
                    CMD.CommandText = String.Format(myCmd, "True")
                End If
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@project", Selected_project)
                CMD.Parameters.AddWithValue("@creator", tvwQuicknotes.Nodes(getresourceindex).Text)
                CMD.Connection = CON
                RDR = CMD.ExecuteReader
                Do While RDR.Read
                    ' The image shows the note's state: 1 for a private note, 2 for a public note
                    ' whose CREATOR equals LASTUPTID after trimming, and 3 for a public note where
                    ' they differ.
                    If RDR.Item(2) = True Then
                        If RDR.Item(3).ToString.Trim <> RDR.Item(4).ToString.Trim Then
                            ' The key lookup finds the member's root because LoadResources used
                            ' the trimmed user id as both key and text. NOTEID becomes the child's
                            ' key and SUMMARY its text.
                            createdNode = tvwQuicknotes.Nodes(tvwQuicknotes.Nodes(getresourceindex).Text).Nodes.Add(RDR.Item(0).ToString, RDR.Item(1).ToString, 3, 3)
                        Else
                            createdNode = tvwQuicknotes.Nodes(tvwQuicknotes.Nodes(getresourceindex).Text).Nodes.Add(RDR.Item(0).ToString, RDR.Item(1).ToString, 2, 2)
                        End If
                    Else
                        createdNode = tvwQuicknotes.Nodes(tvwQuicknotes.Nodes(getresourceindex).Text).Nodes.Add(RDR.Item(0).ToString, RDR.Item(1).ToString, 1, 1)
                    End If
                    ' The trimmed NOTEID is kept in Tag; the open and delete handlers convert it
                    ' with CLng.
                    createdNode.Tag = RDR.Item(0).ToString.Trim
                Loop
                ' Only members who have notes are expanded.
                If tvwQuicknotes.Nodes(getresourceindex).Nodes.Count > 0 Then
                    tvwQuicknotes.Nodes(getresourceindex).Expand()
                End If
                RDR.Close()
                RDR.Dispose()
            Next
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub


    Private Sub LoadResources()
        Try
            ' The whole tree is cleared, so LoadNotes always rebuilds it from scratch.
            tvwQuicknotes.Nodes.Clear()
            S(StatusMessage.Getting_documenttypes)
            Dim myCmd As String = "SELECT USERID FROM FACTUALDATA.PROJRES  WHERE PROJECTID=@project  ORDER BY USERID"
            CMD.Parameters.Clear()
            CMD.CommandText = myCmd
            CMD.Parameters.AddWithValue("@project", Selected_project)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                ' Each member becomes a root with the user id as both key and text, and image 0.
                Me.tvwQuicknotes.Nodes.Add(RDR.Item(0).ToString.Trim, RDR.Item(0).ToString.Trim, 0, 0)
            Loop
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Load all project documents
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadDocuments()
        Try
            LoadDocTypes()
            S(StatusMessage.Getting_document_list)

            Dim myCmd As String = "SELECT DOCUMENTNAME,VERSION,SIZE FROM FACTUALDATA.PROJDOCS WHERE PROJECT=@project  " & _
                " AND DOCUMENTTYPE=@documenttype"
            Dim createdNode As TreeNode
            ' One query runs per document-type root, so a type with no documents stays an empty
            ' root.
            For getdocindex As Integer = 0 To tvwDocuments.Nodes.Count - 1
                CMD.Parameters.Clear()
                CMD.CommandText = myCmd
                CMD.Parameters.AddWithValue("@project", Selected_project)
                ' The root text is the document type, because LoadDocTypes uses it as both key and
                ' text.
                CMD.Parameters.AddWithValue("@documenttype", tvwDocuments.Nodes(getdocindex).Text)
                CMD.Connection = CON
                RDR = CMD.ExecuteReader
                Do While RDR.Read
                    ' The node key is "name|version" and the text is "name(size K)". Handlers get
                    ' the name back by cutting this text at the last "(", so the format must
                    ' stay as it is. Int rounds down: 5000 bytes shows as "(4 K)", and anything
                    ' under 1024 bytes shows as "(0 K)".
                    createdNode = tvwDocuments.Nodes(tvwDocuments.Nodes(getdocindex).Text).Nodes.Add(RDR.Item(0).ToString + "|" + RDR.Item(1).ToString _
, RDR.Item(0).ToString + "(" & Int(CDbl(RDR.Item(2).ToString) / 1024) & " K)", GetFileIcon(RDR.Item(0).ToString), GetFileIcon(RDR.Item(0).ToString))
                    ' The trimmed version goes into Tag; the open, read and remove handlers pass
                    ' it back as @version.
                    createdNode.Tag = RDR.Item(1).ToString.Trim
                Loop
                If tvwDocuments.Nodes(getdocindex).Nodes.Count > 0 Then
                    tvwDocuments.Nodes(getdocindex).Expand()
                End If
                RDR.Close()
                RDR.Dispose()
            Next
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub


    Private Sub LoadDocTypes()
        Try
            tvwDocuments.Nodes.Clear()
            S(StatusMessage.Getting_documenttypes)
            ' Ordering by SEQNO sets the order in which type roots appear in the tree.
            Dim myCmd As String = "SELECT DOCUMENTTYPE,SEQNO FROM FACTUALDATA.PROJDOCTYPES WHERE PROJECT=@project ORDER BY SEQNO  "
            CMD.Parameters.Clear()
            CMD.CommandText = myCmd
            CMD.Parameters.AddWithValue("@project", Selected_project)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                Me.tvwDocuments.Nodes.Add(RDR.Item(0).ToString.Trim, RDR.Item(0).ToString.Trim, 0, 0)
            Loop
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub


    Private Sub tlstpOpenRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstpOpenRead.Click
        Try
            Dim thisDocNode As TreeNode = tvwDocuments.SelectedNode
            ' The array is replaced when a row is read. If no row is found, bdc stays False and
            ' the method exits before anything is written.
            Dim filedata() As Byte = New Byte(1) {1, 2}
            ' GetFileName keeps only the last path segment of the stored name, so "specs\a.doc" is
            ' written as "a.doc" directly under TEMP_DIR_PATH.
            Dim downloadedLocation As String = TEMP_DIR_PATH & "\" & System.IO.Path.GetFileName(thisDocNode.Text.Substring(0, thisDocNode.Text.LastIndexOf("(")).Trim)
            Dim bdc As Boolean
            ' With this inner Try, a query failure is reported and bdc stays False, so the message
            ' box shows instead of a file being written.
            Try
                S(StatusMessage.Downloading_Selected_Document)
                Dim thisDocname As String = thisDocNode.Text.Substring(0, thisDocNode.Text.LastIndexOf("(")).Trim
                ' The version is the one kept in the node's Tag.
                Dim myCMD As String = "SELECT DOCUMENT,SIZE FROM FACTUALDATA.PROJDOCS WHERE PROJECT=@project  AND DOCUMENTNAME = @documentname AND VERSION=@version"
                CMD.Parameters.Clear()
                CMD.CommandText = myCMD
                CMD.Parameters.AddWithValue("@project", Selected_project)
                CMD.Parameters.AddWithValue("@documentname", thisDocname)
                CMD.Parameters.AddWithValue("@version", CStr(thisDocNode.Tag))
                CMD.Connection = CON
                RDR = CMD.ExecuteReader
                Do While RDR.Read
                    ' SIZE is passed to the decompression with the stored bytes. If several rows
                    ' matched, the last one read would be used.
                    filedata = DecompressFileBytes(CType(RDR.Item(0), Byte()), CLng(RDR.Item(1)))
                    bdc = True
                Loop
                RDR.Close()
                RDR.Dispose()
                S(StatusMessage.Ready_sir)
            Catch ex As Exception
                DE(ex)
            End Try

            If bdc = False Then
                MsgBox("No such document exists currently. Please refresh", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' FileMode.Create overwrites an earlier download of the same name. If that file is
            ' still open elsewhere, opening it fails and the outer Catch reports the error.
            Dim FsInput As New System.IO.FileStream(downloadedLocation, IO.FileMode.Create, System.IO.FileAccess.Write, IO.FileShare.None)
            Dim BwInput As New System.IO.BinaryWriter(FsInput)
            BwInput.Write(filedata)
            BwInput.Close()
            FsInput.Close()
            ' Process.Start opens the file with the program associated with its extension.
            System.Diagnostics.Process.Start(downloadedLocation)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub DocumentList_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The image list must be attached so that GetFileIcon's indices and image 0 on the roots
        ' resolve.
        tvwDocuments.ImageList = ImgL
        ' The read handler writes into this folder, so it is created up front.
        If System.IO.Directory.Exists(TEMP_DIR_PATH) = False Then
            MkDir(TEMP_DIR_PATH)
        End If
        Lister1.DrawClock()

    End Sub

    Private Sub NewNoteToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles NewNoteToolStripMenuItem.Click
        ' Id 0 opens an empty note; existing notes pass their NOTEID from Tag. ctxNotes_Opening
        ' enables this item only on the logged-in user's own root.
        Dim newNote As New QuickNotes(0)
        newNote.MdiParent = newMain
        newNote.lblCreatir.Text = WHOLOGGEDIN
        newNote.Show()
    End Sub

    Private Sub tvwQuicknotes_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwQuicknotes.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As TreeViewHitTestInfo = tvwQuicknotes.HitTest(e.X, e.Y)
            Me.tvwQuicknotes.SelectedNode = ht.Node
        End If
    End Sub

    Private Sub tvwQuicknotes_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwQuicknotes.NodeMouseDoubleClick
        ' Roots are project members, not notes, so double-clicking one does nothing.
        If e.Node.Parent Is Nothing Then Exit Sub
        Dim newNote As New QuickNotes(CLng(e.Node.Tag))
        newNote.MdiParent = newMain
        newNote.Show()
    End Sub

    Private Sub ctxNotes_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxNotes.Opening
        ' Open is allowed on any note, but Delete only on notes under the logged-in user's root.
        If tvwQuicknotes.SelectedNode Is Nothing = False Then
            If tvwQuicknotes.SelectedNode.Parent Is Nothing Then
                OpenNotesToolStripMenuItem.Enabled = False
                DeleteNotesToolStripMenuItem.Enabled = False
            Else

                Dim parentUser As String = tvwQuicknotes.SelectedNode.Parent.Text
                If parentUser = WHOLOGGEDIN Then DeleteNotesToolStripMenuItem.Enabled = True Else DeleteNotesToolStripMenuItem.Enabled = False
                OpenNotesToolStripMenuItem.Enabled = True
            End If
        Else
            OpenNotesToolStripMenuItem.Enabled = False
            DeleteNotesToolStripMenuItem.Enabled = False
        End If
        ' New Note is enabled only while the logged-in user's own root node is selected.
        If tvwQuicknotes.SelectedNode IsNot Nothing AndAlso tvwQuicknotes.SelectedNode.Text = WHOLOGGEDIN Then
            NewNoteToolStripMenuItem.Enabled = True
        Else
            NewNoteToolStripMenuItem.Enabled = False

        End If
    End Sub

    Private Sub OpenNotesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenNotesToolStripMenuItem.Click
        ' Open is enabled only on child nodes, and this check repeats that rule.
        If tvwQuicknotes.SelectedNode.Parent Is Nothing Then Exit Sub
        Dim newNote As New QuickNotes(CLng(tvwQuicknotes.SelectedNode.Tag))
        newNote.MdiParent = newMain
        newNote.Show()
    End Sub

    Private Sub DeleteNotesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeleteNotesToolStripMenuItem.Click
        Try
            If Not ConfirmDelete(ItemType.User_note) Then Exit Sub
            Dim myCMD As String = "DELETE FROM FACTUALDATA.QUICKNOTES WHERE NOTEID=@noteid"
            CMD.Parameters.Clear()
            CMD.CommandText = myCMD
            ' The note is deleted by its NOTEID alone, read back from the selected node's Tag.
            CMD.Parameters.AddWithValue("@noteid", CLng(tvwQuicknotes.SelectedNode.Tag))
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            ' The notes tree is rebuilt through the main form so the deleted note disappears.
            newMain.RefreshNotes()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub DocumentList_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Any error during resizing is ignored.
        On Error Resume Next
        ' This centres the clock horizontally: width 800 and clock 300 give 250. CInt rounds
        ' halves to even, so width 801 gives 250.5, which becomes 250.
        Lister1.Left = CInt(Me.Width / 2 - Lister1.Width / 2)
    End Sub

    Private Sub Lister1_DoubleClick(sender As Object, e As System.EventArgs) Handles Lister1.DblClick
        ' The status is set before the meeting list form is created and shown.
        S(StatusMessage.Loading_todays_meetings)
        Dim newMeeting As New MeetingList
        newMeeting.MdiParent = newMain
        newMeeting.Show()
    End Sub
End Class
