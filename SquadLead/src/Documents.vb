' Shows one project document, identified by project, name and version in the PROJDOCS table, and
' lets the user upload a new file, download the stored one, or delete it. The constructor sets
' Version, ForModify and DocName. On Load, ForModify decides the path: with it set, FetchDocument
' reads the row's details and then calls LoadDoctypes with the stored type; without it, only
' LoadDoctypes runs. Uploads compress the file bytes before inserting them, and downloads
' decompress them with the stored size. Every query reuses the shared CMD, CON and RDR objects and
' clears the parameters before adding its own.
Imports Npgsql, System.IO

Friend Class Documents
    Inherits Form
    ''' <summary>
    ''' DocumentLocation is the starting folder for both file dialogs. ForModify set to true means
    ''' the form opened on an existing row, so Load fetches that row and locks the inputs.
    ''' </summary>
    Friend DocumentLocation As String, ForModify As Boolean
    ''' <summary>
    ''' Setting the name trims it, copies it into txtDocname, and shows or hides the icon depending
    ''' on whether the trimmed name is empty.
    ''' </summary>
    Friend Property DocName As String
        Get
            Return _Doc
        End Get
        Set(ByVal value As String)
            _Doc = value.Trim
            ' Writing txtDocname raises its TextChanged handler, which turns butRemove on or off
            ' for users who are not ProjectUser.
            txtDocname.Text = _Doc
            If txtDocname.Text <> "" Then
                PictureBox1.Show()
                ' The image list key is computed by ComFun.GetFileIcon from the document name.
                PictureBox1.Image = ComFun.ImgL.Images.Item(ComFun.GetFileIcon(txtDocname.Text))
            Else
                PictureBox1.Hide()
            End If
        End Set
    End Property
    Private _Doc As String
    ''' <summary>
    ''' Version writes through to txtVersion. The fetch, download and delete queries read this
    ''' property, while upload reads txtVersion directly.
    ''' </summary>
    Friend Property Version As String
        Get
            Return _Version
        End Get
        Set(ByVal value As String)
            _Version = value
            txtVersion.Text = value
        End Set
    End Property
    Private _Version As String
    ''' <summary>
    ''' InitializeComponent must run first because the Version and DocName setters write to
    ''' txtVersion, txtDocname and PictureBox1.
    ''' </summary>
    Sub New(ByVal fm As Boolean, ByVal docn As String, ByVal vers As String)
        InitializeComponent()
        Version = vers
        ForModify = fm
        DocName = docn
    End Sub

    ''' <summary>
    ''' Fills cboDocumenttype with the current project's document types and optionally preselects
    ''' SCH. Items are appended to whatever the list already holds.
    ''' </summary>
    Friend Sub LoadDoctypes(Optional ByVal SCH As String = "")
        Try
            S(StatusMessage.Getting_documenttypes)
            Dim sql = "SELECT DOCUMENTTYPE FROM FACTUALDATA.PROJDOCTYPES WHERE PROJECT=:project"
            CMD.CommandText = sql
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.Add(New NpgsqlParameter(":project", Selected_project))
            RDR = CMD.ExecuteReader
            While RDR.Read
                Me.cboDocumenttype.Items.Add(RDR(0))
            End While
            ' A non-empty SCH found in the list becomes the text. A non-empty SCH not found leaves
            ' the choice unchanged. An empty SCH selects index 0 when the list has items.
            If SCH <> "" And Me.cboDocumenttype.Items.Count > 0 Then
                If Me.cboDocumenttype.Items.Contains(SCH) Then
                    Me.cboDocumenttype.Text = SCH
                End If
            Else
                If Me.cboDocumenttype.Items.Count > 0 Then
                    Me.cboDocumenttype.SelectedIndex = 0
                End If
            End If
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reveals the detail labels, then reads the type, size, last updater and update time of the
    ''' current project, name and version. If no row matches, sch stays empty, so LoadDoctypes
    ''' selects the first type and the detail fields keep their earlier text.
    ''' </summary>
    Private Sub FetchDocument()
        Try
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            Me.txtLastUPTON.Visible = True
            txtLUPTBY.Visible = True
            lblSizeunits.Visible = True
            CMD.CommandText = "SELECT DOCUMENTTYPE,SIZE,LASTUPTID,LASTUPTTIME FROM FACTUALDATA.PROJDOCS WHERE PROJECT=:project AND DOCUMENTNAME=:docname AND VERSION=:version"
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.Add(New NpgsqlParameter(":project", Selected_project))
            CMD.Parameters.Add(New NpgsqlParameter(":docname", DocName))
            CMD.Parameters.Add(New NpgsqlParameter(":version", Version))
            RDR = CMD.ExecuteReader
            Dim sch = "" 'keep a track of the current doctype
            If RDR.Read Then
                sch = RDR(0).ToString.Trim
                ' SIZE holds a byte count, shown in whole kilobytes: 5000 / 1024 = 4.88, and Int
                ' gives "4 K".
                Me.lblSizeunits.Text = Int(CLng(RDR(1)) / 1024) & " K"
                Me.txtLUPTBY.Text = RDR(2).ToString
                Me.txtLastUPTON.Text = RDR(3).ToString
            End If
            RDR.Close()
            RDR.Dispose()
            ' This runs only after the reader is closed, because LoadDoctypes opens its own reader
            ' on the same command.
            Me.LoadDoctypes(sch)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub butAttachnewdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAttachnewdoc.Click

        With Me.ofdDocs
            .InitialDirectory = Me.DocumentLocation
            .Multiselect = False

            .FileName = ""
            .Filter = "All files(*.*)|*.*"
            .Title = "Select document/image for upload"
            ' Cancel leaves before any status message or file read.
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End With
        S(StatusMessage.Uploading_document)
        Dim FileBytes As Byte() = {1, 2} 'DO NOT DELETE THIS LINO                    SL_1.0.1544.11022
        Try
            ' FileShare.None makes the open fail if another process holds the file. DE reports
            ' that failure and nothing is uploaded.
            Dim FileStream As System.IO.FileStream = New System.IO.FileStream(Me.ofdDocs.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.None)
            Dim BinaryReader As System.IO.BinaryReader = New System.IO.BinaryReader(FileStream)
            Dim FileLength As Long = BinaryReader.BaseStream.Length
            ' The whole file is read into memory in one call.
            FileBytes = BinaryReader.ReadBytes(FileLength)
            BinaryReader.Close()
            FileStream.Close()
        Catch er As Exception
            DE(er)
            Exit Sub
        End Try
        Try
            Dim adapter As New NpgsqlDataAdapter
            Dim dobt = "" 'docbased on which join should be formed
            Dim newvers = "" 'version entered in the text box
            ' The version check comes after the file has been read, so an empty version throws
            ' away the bytes already loaded.
            If Me.txtVersion.Text = "" Then
                MsgBox("Please input the version number of the document", MsgBoxStyle.Information)
                Exit Sub
            End If
            dobt = Me.cboDocumenttype.Text
            newvers = Me.txtVersion.Text
            Dim fileinfo As New FileInfo(Me.ofdDocs.FileName)

            ' The update time is this machine's clock, written into the SQL text as yyyy-MM-dd
            ' HH:mm:ss. The size is the uncompressed length, which SaveTheDocument later hands to
            ' DecompressFileBytes.
            adapter.InsertCommand = New NpgsqlCommand(" INSERT INTO FACTUALDATA.PROJDOCS (project,documenttype,documentname,version,lastuptid,lastupttime,document,size) VALUES(:project, :doctype, :docname, :version , :userid , '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' , :Byteafield ," & fileinfo.Length & ") ", CON)
            adapter.InsertCommand.Parameters.Add(New NpgsqlParameter(":project", Selected_project))
            adapter.InsertCommand.Parameters.Add(New NpgsqlParameter(":doctype", dobt))
            ' Only the file name is stored, without its folder: "C:\a\b.pdf" or "/a/b.pdf" gives
            ' "b.pdf".
            adapter.InsertCommand.Parameters.Add(New NpgsqlParameter(":docname", Path.GetFileName(Me.ofdDocs.FileName)))
            adapter.InsertCommand.Parameters.Add(New NpgsqlParameter(":version", newvers))
            adapter.InsertCommand.Parameters.Add(New NpgsqlParameter(":userid", WHOLOGGEDIN))
            Dim filed As NpgsqlParameter = New NpgsqlParameter(":Byteafield", DbType.Binary)
            ' The column holds the compressed bytes. SaveTheDocument reverses this with
            ' DecompressFileBytes.
            filed.Value = CompressFileBytes(FileBytes)
            adapter.InsertCommand.Parameters.Add(filed)
            adapter.InsertCommand.ExecuteNonQuery()
            Me.txtDocname.Text = Path.GetFileName(Me.ofdDocs.FileName)
            Me.lblSizeunits.Text = fileinfo.Length
            ' Setting DocName and Version after the insert makes later download and delete target
            ' the row just inserted.
            Me.DocName = txtDocname.Text
            Me.Version = newvers
            Me.lblSizeunits.Text = Int((fileinfo.Length / 1024)) & " K"
            Me.lblSizeunits.Show()
            Me.Label6.Show()
            ' After an upload the inputs are locked, the same state Load sets when ForModify is
            ' true.
            Me.butAttachnewdoc.Enabled = False
            Me.txtVersion.Enabled = False
            Me.cboDocumenttype.Enabled = False
            Me.PictureBox1.Show()
            ' The main form's document list is refreshed only after the insert succeeds.
            newMain.RefreshDocs()
            S(StatusMessage.Ready_sir)
        Catch er As Exception
            DE(er)
        End Try
    End Sub
    ''' <summary>
    ''' The save dialog suggests the stored document name. Only OK leads to a download.
    ''' </summary>
    Private Sub txtDocname_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDocname.DoubleClick
        With Me.sfdDocs
            .InitialDirectory = DocumentLocation
            .Title = "Select location to download"
            .Filter = "All files(*.*)|*.*"
            .FileName = Me.txtDocname.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                SaveTheDocument(.FileName)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Looks up the row for txtDocname's name and Version, decompresses its bytes using the stored
    ''' SIZE, and writes them to strfl. st records whether any row was read. If several rows match,
    ''' the last one read wins.
    ''' </summary>
    Private Sub SaveTheDocument(ByVal strfl As String)
        Dim st As Boolean
        Dim FileBytes As Byte() = {1, 2}
        Try
            S(StatusMessage.Downloading_Selected_Document)
            Dim doc = Me.txtDocname.Text  'document name
            ' The row is the one with this document's name and version.
            Dim sql = "SELECT DOCUMENT,SIZE FROM FACTUALDATA.PROJDOCS WHERE PROJECT=:project   AND DOCUMENTNAME = :docname AND VERSION=:version"
            CMD.CommandText = sql
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.Add(New NpgsqlParameter(":project", Selected_project))
            CMD.Parameters.Add(New NpgsqlParameter(":docname", doc))
            CMD.Parameters.Add(New NpgsqlParameter(":version", Version))
            RDR = CMD.ExecuteReader
            While RDR.Read
                FileBytes = DecompressFileBytes(RDR(0), RDR(1))
                st = True
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
        ' st stays False both when no row matched and when the query threw, so in either case this
        ' message appears and no file is written.
        If Not st Then
            MsgBox("No such document exists currently. Please refresh", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' FileMode.Create truncates any existing file at strfl before writing.
            Using FileStream As System.IO.FileStream = New System.IO.FileStream(strfl, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                Dim BinaryWriter As System.IO.BinaryWriter = New System.IO.BinaryWriter(FileStream)
                BinaryWriter.Write(FileBytes)
                BinaryWriter.Close()
            End Using
        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row matching the project, DocName and Version only after the user answers Yes.
    ''' On success it resets the form to the new-document state: the upload, version and type
    ''' controls are re-enabled and the detail fields are hidden.
    ''' </summary>
    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        If MsgBox("Do you really want to delete this document?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            S(StatusMessage.Deleting_Selected_Document)
            Dim sql = "DELETE FROM FACTUALDATA.PROJDOCS WHERE PROJECT=:project   AND DOCUMENTNAME = :docname AND VERSION=:version"
            CMD.CommandText = sql
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.Add(New NpgsqlParameter(":project", Selected_project))
            CMD.Parameters.Add(New NpgsqlParameter(":docname", DocName))
            CMD.Parameters.Add(New NpgsqlParameter(":version", Version))
            CMD.ExecuteNonQuery()
            Me.butRemove.Enabled = False
            Me.ForModify = False
            Me.butAttachnewdoc.Enabled = True
            Me.txtVersion.Enabled = True
            Me.lblSizeunits.Text = ""
            Me.cboDocumenttype.Enabled = True
            Me.Label7.Hide()
            Me.Label8.Hide()
            Me.txtLastUPTON.Hide()
            Me.txtLUPTBY.Hide()
            ' Clearing txtDocname raises TextChanged, which keeps butRemove disabled for users who
            ' are not ProjectUser.
            Me.txtDocname.Clear()
            Me.PictureBox1.Hide()
            ' The main form's list is refreshed so it no longer shows the deleted row.
            newMain.RefreshDocs()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    ''' <summary>
    ''' With ForModify set, the version, upload and type controls are locked, so an existing row can
    ''' only be viewed, downloaded or removed.
    ''' </summary>
    Private Sub frmDocuments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.ForModify Then
            Me.FetchDocument()
            Me.txtVersion.Enabled = False
            Me.butAttachnewdoc.Enabled = False
            Me.cboDocumenttype.Enabled = False
        Else
            LoadDoctypes()
        End If
    End Sub

    ''' <summary>
    ''' For ProjectUser the handler does nothing, so butRemove keeps whatever state it already had.
    ''' </summary>
    Private Sub txtDocname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDocname.TextChanged
        If UserIs <> UserType.ProjectUser Then
            If txtDocname.Text <> "" Then
                butRemove.Enabled = True
            Else
                butRemove.Enabled = False
            End If
        End If
    End Sub

    Private Sub butExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the icon opens the same save dialog as double-clicking the name, but only when a
    ''' name is present.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If Me.txtDocname.Text = "" Then Exit Sub
        txtDocname_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' The hand cursor appears only when there is a document name to download.
    ''' </summary>
    Private Sub PictureBox1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        If Me.txtDocname.Text = "" Then
            Me.PictureBox1.Cursor = Cursors.Default
        Else
            Me.PictureBox1.Cursor = Cursors.Hand
        End If
    End Sub
End Class
