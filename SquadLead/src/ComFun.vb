Imports System.IO
Imports System.Net.Mail
Imports System.Net
Imports System.Text
Imports System.IO.Compression
Imports Npgsql
Imports System.Drawing
Imports ValviTec.Libraries

Module ComFun
    ''' <summary>
    ''' CONNECTID and CONNECTPW are the login for the first stage of GetSLConnectPWAndConnect, which
    ''' only reads the encrypted password of the data access user before reconnecting as that user.
    ''' </summary>
    Friend CONNECTID As String = "slconnect"
    Friend CONNECTPW As String = "YOUR_CONNECT_PASSWORD"
    ''' <summary>
    ''' One shared command serves every query in this module; each query sets CommandText and clears
    ''' Parameters first, so leftover parameters from an earlier query never leak into the next.
    ''' </summary>
    Friend CMD As New NpgsqlCommand
    Friend SELECTED_TC_SCENARIO = "Unit"

    Friend Compressor As GZipStream
    Friend DeCompressor As DeflateStream
    Friend SUPER As Boolean
    Friend ROLE As String = ""
    Friend ENABLEDUSER As Boolean = True
    Friend ENABLEMAIL As Boolean = True

    Friend SMTP As String = ""
    Friend SMTPPW As String = ""
    Friend SMTPPORT As Integer = 25
    Friend ISSSL As Boolean = False

    Public TASKTEMPLATE As String
    Public BUGTEMPLATE As String
    Friend MYEMAIL As String = ""

    Friend SERVER As String
    ''' <summary>
    ''' The {0}, {1} and {2} slots take server, user id and password in that order; Pooling=false
    ''' means Close ends the server session instead of returning it to a pool.
    ''' </summary>
    Friend Const CONTEMP As String = "SERVER={0};Port=5432;User Id={1};Password={2};Database=squadlead;Pooling=false"
    Friend Const SLUSER_PRIV_KEY As String = "The key to retrieve the actual SLUser password"

    ''' <summary>
    ''' Shared connection opened by GetSLConnectPWAndConnect and used by SendEmail and GetEmail; its
    ''' connection string is rewritten for each login stage, so it must be closed before that
    ''' happens.
    ''' </summary>
    Friend CON As NpgsqlConnection = New NpgsqlConnection()
    Dim constr As String
    ''' <summary>
    ''' Shared reader; every method that fills it closes and disposes it before the next command
    ''' runs on CON.
    ''' </summary>
    Friend RDR As NpgsqlDataReader
    Friend WHOLOGGEDIN As String = ""
    Friend newMain As SquadLeadMain = New SquadLeadMain
    Friend UserIs As UserType
    Friend VarValReturn As Object
    Friend SLKey As String = "YOUR_SL_KEY"
    Friend UserKey As String = "YOUR_USER_KEY"
    Private SLUSERID As String = "sluser"
    Private SLPW As String = ""
    Friend CustomValCollection As New List(Of String)

    ''' <summary>
    ''' The parent of the per-user application data folder plus "\temp"; GetFileIcon creates its
    ''' placeholder files here, so the folder has to exist or icon lookup falls back to index 0.
    ''' </summary>
    Friend TEMP_DIR_PATH As String = Path.GetDirectoryName(Application.LocalUserAppDataPath) + "\temp"
    Friend FH As FunctionsSupported = New FunctionsSupported()
    Friend ApplicationType As String
    ''' <summary>
    ''' Icon cache keyed by file extension; GetFileIcon returns indexes into it.
    ''' </summary>
    Friend ImgL As New ImageList
    Friend Selected_project As String

    ''' <summary>
    ''' Declared WithEvents so smtpC_SendCompleted stays attached even though SendEmail assigns a
    ''' new client on every call.
    ''' </summary>
    Friend WithEvents smtpC As SmtpClient


    Friend Enum VarFun
        CHARLIST = 0
        NUMLIST = 1
        DATETYPE = 2
        TIMESTAMP = 3
        CURUSER = 4
    End Enum
    Public Enum ControlType
        Tasks
        FRs
        BugReports
        TestCases
        FRsNBugs
        TasksNFRs
    End Enum

    ''' <summary>
    ''' Returns the ImgL index of the shell icon for the file's extension. InStrRev gives the
    ''' 1-based position of the last dot, which is the 0-based start just after it, so "report.pdf"
    ''' gives 7 and the key "pdf"; a name with no dot gives 0 and the whole name becomes the key. A
    ''' cached key is returned at once; otherwise an empty file of that name is created, its
    ''' associated icon is read, and the file is deleted. Any failure shows the error and returns 0.
    ''' </summary>
    Friend Function GetFileIcon(ByVal file As String)
        Try
            Dim ext As String = file.Substring(InStrRev(file, "."))
            If ImgL.Images.ContainsKey(ext) Then
                Return ImgL.Images.IndexOfKey(ext)
            End If
            ' ExtractAssociatedIcon needs a real path, so an empty file with the same name stands
            ' in for it.
            Dim fs As FileStream = New FileStream(TEMP_DIR_PATH + "\" + file, FileMode.Create)
            fs.Close()
            Dim icn As Icon = Icon.ExtractAssociatedIcon(TEMP_DIR_PATH + "\" + file)
            fs.Dispose()
            Kill(TEMP_DIR_PATH + "\" + file)
            ImgL.Images.Add(ext, icn)
            Return ImgL.Images.Count - 1
        Catch ex As Exception
            DE(ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Gzip-compresses text written through a StreamWriter, which uses UTF-8 by default;
    ''' DecompressBytes reverses it. A failure returns the single byte 0.
    ''' </summary>
    Friend Function CompressBytes(ByVal text As String) As Byte()
        Dim ret As Byte()
        Try
            Using Ms As New MemoryStream
                Using Gz As New GZipStream(Ms, CompressionMode.Compress)
                    Using SW As New StreamWriter(Gz)
                        SW.Write(text)
                    End Using
                End Using
                ' ToArray is read only after the gzip stream is disposed, because disposing writes
                ' the final block and footer; reading earlier would give truncated data.
                ret = Ms.ToArray
            End Using
            Return ret
        Catch ex As Exception
            DE(ex)
            Return {0}
        End Try
    End Function
    ''' <summary>
    ''' BinaryWriter.Write with a byte array writes the raw bytes with no length prefix, so whoever
    ''' decompresses must supply the original length to DecompressFileBytes.
    ''' </summary>
    Friend Function CompressFileBytes(ByVal filedata As Byte()) As Byte()
        Dim ret As Byte()
        Try
            Using Ms As New MemoryStream
                Using Gz As New GZipStream(Ms, CompressionMode.Compress)
                    Using SW As New BinaryWriter(Gz)
                        SW.Write(filedata)
                    End Using
                End Using
                ret = Ms.ToArray
            End Using
            Return ret
        Catch ex As Exception
            DE(ex)
            Return {0}
        End Try
    End Function
    ''' <summary>
    ''' Reads up to len bytes of decompressed data, so len must be the original length kept by the
    ''' caller. If the input is not valid gzip, it is handed back unchanged, which lets stored
    ''' uncompressed data pass through.
    ''' </summary>
    Friend Function DecompressFileBytes(ByVal bytes As Byte(), ByVal len As Long) As Byte()
        Try
            Using Ms As New MemoryStream(bytes)
                Using Gz As New GZipStream(Ms, CompressionMode.Decompress)
                    Using Sr As New BinaryReader(Gz)
                        Return Sr.ReadBytes(len)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Try
                Return bytes
            Catch ex1 As Exception
                DE(ex)
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Inverse of CompressBytes. When the bytes are not gzip, they are decoded as plain UTF-8
    ''' instead, so uncompressed text still reads; if that also fails the result is an empty string.
    ''' </summary>
    Friend Function DecompressBytes(ByVal bytes As Byte()) As String
        Try
            Using Ms As New MemoryStream(bytes)
                Using Gz As New GZipStream(Ms, CompressionMode.Decompress)
                    Using Sr As New StreamReader(Gz)
                        Return Sr.ReadToEnd
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Try
                Dim ec As New UTF8Encoding
                Return ec.GetString(bytes)
            Catch ex1 As Exception
                DE(ex)
            End Try
            Return ""
        End Try
    End Function

    Friend Function T2839(ByVal _T1 As Double)
        Dim t5 As Double
        For i As Integer = 0 To _T1 Step 3
            t5 = i * Int(_T1) + _T1 Mod 10
        Next
        Dim t3 As Integer = t5 + Math.Log(Math.Exp(t5)) / t5
    End Function
    ''' <summary>
    ''' Switches on every feature flag on FH and sets the edition name shown as ApplicationType.
    ''' </summary>
    Friend Sub LoadTheFeatures()
        FH.Tasks = True
        FH.DocumentsAndMeetings = True
        FH.MailSend = True
        FH.Report = True
        FH.Queries = True
        FH.MultipleProjects = True
        FH.Deletable = True
        FH.Backup = True
        ApplicationType = "Project Work Manager(Community Edition)"
    End Sub

    ''' <summary>
    ''' Rebuilds both HTML mail templates. SendEmail replaces the numbered placeholders such as
    ''' &lt;1&gt; in TASKTEMPLATE in place, which destroys them, so this has to run again before
    ''' each mail.
    ''' </summary>
    Public Sub INITTEMPLATE()
        TASKTEMPLATE = "<html>" + vbCrLf + "<body><FONT FACE=""VERDNA,ARIAL"">" + vbCrLf + "<table border=""0"" CELLSPACING=""2""> " + vbCrLf +
        "<TR><td BGCOLOR=""#D6D6D6""><B>Task ID</B></td><td BGCOLOR=""#D6D6D6""><1></td><td BGCOLOR=""#D6D6D6""><B>Created by</B></td><td BGCOLOR=""#D6D6D6""><2></td></TR>" + vbCrLf +
        "<TR><td><B>Project</B></td><td><3></td><td><b>Module</b></td><td><4></td></TR>" + vbCrLf +
        "<TR><td BGCOLOR=""#D6D6D6""><b>Summary</b></td><td colspan=3  BGCOLOR=""#D6D6D6""><5></td></TR>" + vbCrLf +
        "<TR><td><b>Status</b></td><td><6></td><td><b>Duration</b></td><td><9></td></TR>" + vbCrLf +
        "<TR><td  BGCOLOR=""#D6D6D6""><b>Start</b></td><td  BGCOLOR=""#D6D6D6""><7></td><td BGCOLOR=""#D6D6D6""><b>End</b></td><td  BGCOLOR=""#D6D6D6""><8></td></TR>" + vbCrLf +
        "<TR><td><b>Details</b></td><td colspan=3><10></td></TR>" + vbCrLf +
        "<tr><td  BGCOLOR=""#D6D6D6""><b>Comments</b></td  BGCOLOR=""#D6D6D6""><td colspan=3 BGCOLOR=""#D6D6D6""><11></td></tr>" + vbCrLf +
        " </table></FONT> " + vbCrLf + "</body>" + vbCrLf + "</html>"

        ' Placeholders: <1> id, <2> creator, <3> project, <4> module, <10> assignee, <5> summary,
        ' <6> status, <11> severity, <7> details, <8> RCA, <9> solution.
        BUGTEMPLATE = "<html>" + vbCrLf + "<body><FONT FACE=""VERDNA,ARIAL"">" + vbCrLf + "<table border=""0"" CELLSPACING=""2""> " + vbCrLf +
        "<TR><td BGCOLOR=""#D6D6D6""><B>Bug ID</B></td><td BGCOLOR=""#D6D6D6""><1></td><td BGCOLOR=""#D6D6D6""><B>Created by</B></td><td BGCOLOR=""#D6D6D6""><2></td></TR>" + vbCrLf +
        "<TR><td><B>Project</B></td><td><3></td><td><b>Module</b></td><td><4></td></TR>" + vbCrLf +
        "<TR><td BGCOLOR=""#D6D6D6""><b>Assignedto</b></td><td colspan=3  BGCOLOR=""#D6D6D6""><10></td></TR>" + vbCrLf +
        "<TR><td><b>Summary</b></td><td colspan=3><5></td></TR>" + vbCrLf +
        "<TR><td  BGCOLOR=""#D6D6D6""><b>Status</b></td><td  BGCOLOR=""#D6D6D6""><6></td><td BGCOLOR=""#D6D6D6""><b>Severity</b></td><td BGCOLOR=""#D6D6D6""><11></td></TR>" + vbCrLf +
        "<TR><td><b>Details</b></td><td colspan=3><7></td></TR>" + vbCrLf +
        "<tr><td BGCOLOR=""#D6D6D6""><b>RCA</b></td><td colspan=3 BGCOLOR=""#D6D6D6""><8></td></tr>" + vbCrLf +
        "<tr><td><b>Solution</b></td><td colspan=3 ><9></td></tr>" + vbCrLf +
        " </table> " + vbCrLf + "</font></body>" + vbCrLf + "</html>"
    End Sub

    ''' <summary>
    ''' Builds and queues a notification mail, and only the "Tasks" case fills in a body. With idsup
    ''' the task is fetched by ID; otherwise the newest task created by WHOLOGGEDIN is used. The
    ''' user may add project members, user ids become addresses through GetEmail, and the message is
    ''' sent asynchronously. True means queued, not delivered.
    ''' </summary>
    Function SendEmail(ByVal typ As String, Optional ByVal ID As Long = 0, Optional ByVal idsup As Boolean = False) As Boolean
        Dim subj As String = ""

        Try
            Dim m As MailMessage = New MailMessage()
            smtpC = New SmtpClient()
            Dim mbody As Object = ""
            Dim su As String = ""
            Dim from As String = ""
            ' Resets TASKTEMPLATE, since an earlier call has already replaced its placeholders.
            INITTEMPLATE()
            ' Used only to turn the stored RTF of details and comments into plain text.
            Dim rtfm As New RichTextBox
            Select Case typ
                Case "Tasks"
                    CMD.Parameters.Clear()
                    If idsup Then
                        ' The DURATION column takes PDURATION's first character as the unit and
                        ' the text from its third character on as the amount, so "h:8" comes out
                        ' as "8 Hours" and an unknown unit letter as "8 Invalid units".
                        CMD.CommandText = "SELECT LTID,CREATEDBY,PROJECT,MODULE,SUMMARY,TASKSTATUS,PSDATE,PEDATE,SUBSTR(PDURATION,3) || CASE WHEN SUBSTR(PDURATION,1,1) ='d' THEN ' Days' WHEN SUBSTR(PDURATION,1,1)='h' THEN ' Hours' ELSE ' Invalid units' END as DURATION,DETAILS,COMMENTS,ASSIGNEDTO  FROM FACTUALDATA.TASKS WHERE TASKID=" & ID
                    Else
                        CMD.CommandText = "SELECT LTID,CREATEDBY,PROJECT,MODULE,SUMMARY,TASKSTATUS,PSDATE,PEDATE,SUBSTR(PDURATION,3) || CASE WHEN SUBSTR(PDURATION,1,1) ='d' THEN ' Days' WHEN SUBSTR(PDURATION,1,1)='h' THEN ' Hours' ELSE ' Invalid units' END as DURATION,DETAILS,COMMENTS,ASSIGNEDTO  FROM FACTUALDATA.TASKS  WHERE TASKID IN(SELECT MAX(TASKID) FROM FACTUALDATA.TASKS WHERE CREATEDBY=:createdby)"
                        CMD.Parameters.AddWithValue("createdby", WHOLOGGEDIN)
                    End If
                    CMD.Connection = CON
                    RDR = CMD.ExecuteReader
                    If RDR.Read Then
                        ' The main recipient is the creator when someone else edited a task chosen
                        ' by ID; otherwise it is the assignee in column 11.
                        If idsup And RDR.Item(1) <> WHOLOGGEDIN Then
                            from = RDR.Item(1)
                        Else
                            from = RDR.Item(11)
                        End If

                        ' subj is only the SendAsync token shown in the mail status; su is the
                        ' real subject line.
                        subj = "Task " & RDR.Item(0).ToString
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<1>", RDR.Item(0))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<2>", RDR.Item(1))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<3>", RDR.Item(2))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<4>", RDR.Item(3))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<5>", RDR.Item(4))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<6>", RDR.Item(5))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<7>", Format(RDR.Item(6), "dd-MMM-yyyy"))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<8>", Format(RDR.Item(7), "dd-MMM-yyyy"))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<9>", RDR.Item(8))
                        ' Details and comments are stored as compressed RTF; DecompressBytes gives
                        ' back the RTF, and RichTextBox.Text strips the formatting.
                        rtfm.Rtf = DecompressBytes(RDR.Item(9))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<10>", rtfm.Text)
                        rtfm.Rtf = DecompressBytes(RDR.Item(10))
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<11>", rtfm.Text)
                        TASKTEMPLATE = Replace(TASKTEMPLATE, "<12>", RDR.Item(11))
                        ' The body is sent as HTML, so line feeds from the plain text are turned
                        ' into <BR /> tags.
                        mbody = TASKTEMPLATE.Replace(vbLf, "<BR />")
                        su = ("Task New/Modify [" & RDR.Item(0)) & "]"
                    End If
                    RDR.Close()
                    RDR.Dispose()

            End Select
            Dim result As String = ""
            If MsgBox("Do you want to notify anyone else other than you and the assignee?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' <> ALL(:userids) leaves out every id already in the recipient list; the list is
                ' passed as an array built by splitting on commas.
                Dim qry As String = "SELECT USERID FROM FACTUALDATA.PROJRES WHERE USERID <> ALL(:userids) AND PROJECTID=:projectid"
                Dim FTask As New MultiSelect
                FTask.lstValues.SelectionMode = SelectionMode.MultiSimple
                CMD.CommandText = qry
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("userids", from.Split(","c))
                ' A null Selected_project is sent as an empty string instead of a null parameter.
                CMD.Parameters.AddWithValue("projectid", If(Selected_project, ""))
                RDR = CMD.ExecuteReader
                Do While RDR.Read
                    FTask.lstValues.Items.Add(RDR.Item(0).ToString.Trim)
                Loop
                RDR.Close()
                RDR.Dispose()
                If FTask.ShowDialog() = DialogResult.OK Then
                    ' Selected user ids are joined with commas, e.g. "ann,bob", the same format
                    ' GetEmail expects.
                    For i As Integer = 0 To FTask.lstValues.SelectedItems.Count - 1
                        If i = 0 Then result = FTask.lstValues.SelectedItems(i).ToString
                        If i > 0 Then result &= "," & FTask.lstValues.SelectedItems(i).ToString
                    Next
                End If
            End If


            from = GetEmail(from)
            ' The leading comma lets the extra addresses be appended straight after MYEMAIL in the
            ' CC line below.
            If result <> "" Then result = "," & GetEmail(result)

            With m
                .Subject = su
                .From = New MailAddress(MYEMAIL)

                .To.Add(from)
                .Body = mbody
                ' MailAddressCollection.Add accepts a comma-separated list, so MYEMAIL plus
                ' ",a@x,b@y" adds three CC addresses.
                .CC.Add(MYEMAIL + result)
                .IsBodyHtml = True
            End With


            ' With SSL and no stored password, the password dialog is shown again until SMTPPW is
            ' non-empty, so that dialog must set SMTPPW.
            If ISSSL = True And SMTPPW = "" Then
                While SMTPPW = ""
                    SMTPPassword.ShowDialog()
                End While
            End If
            ' The third argument is the credential's domain, filled here with the SMTP host name.
            Dim basicauth As New Net.NetworkCredential(MYEMAIL, SMTPPW, SMTP)

            With smtpC
                .Host = SMTP
                .Port = SMTPPORT
                .EnableSsl = ISSSL
                .UseDefaultCredentials = False
                .Credentials = basicauth
            End With
            ' SendAsync returns at once; success or failure is reported later through
            ' smtpC_SendCompleted, with subj as the user state.
            smtpC.SendAsync(m, subj)
            SE("Sending mail....")
            Return True
        Catch ex As Exception
            DE(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns a comma-separated list of user ids into addresses, one USERS lookup per id. An id with
    ''' no row is kept as is, so a literal address passes through: "ann, x@y" with ann known gives
    ''' "ann@z,x@y". The final Left drops the trailing comma; an empty input produces one failed
    ''' lookup and returns "".
    ''' </summary>
    Private Function GetEmail(ByVal uid As String) As String
        Try
            Dim mailid As String = ""
            Dim usid As String() = uid.Split(",")

            S(StatusMessage.Getting_mail_information)

            For k As Integer = 0 To usid.GetUpperBound(0)
                CMD.CommandText = "SELECT EMAIL FROM FACTUALDATA.USERS WHERE USERID=:userid"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("userid", usid(k).Trim)
                CMD.Connection = CON
                RDR = CMD.ExecuteReader
                Dim eml As String
                If RDR.Read Then
                    eml = RDR.Item(0)
                Else
                    eml = usid(k)
                End If
                RDR.Close()
                RDR.Dispose()
                mailid &= eml & ","
            Next
            S(StatusMessage.Ready_sir)
            Return Strings.Left(mailid, mailid.Length - 1)

        Catch ex As Exception
            DE(ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' X is late-bound and must expose a Text property; True when that text is Nothing or empty.
    ''' </summary>
    Friend Function EY(ByVal X As Object) As Boolean
        If String.IsNullOrEmpty(X.Text) Then Return True
        Return False
    End Function

    Public Enum EvtCode
        Cannot_Connect_to_Server
        Connect_Password_Changed
        No_Entry_For_Data_Access_User
        Data_Access_User_Password_Corrupt
        No_Such_User_Exists
        User_Password_Mismatch
        User_Not_Enabled_in_Project
        User_Password_is_Wrong
        One_of_the_fields_left_blank
    End Enum
    Public Enum ItemType
        UserID
        Project
        Project_user
        Project_module
        Project_task
        Project_task_type
        Projecct_report_query
        Project_variable
        Module_documenttype
        Module_document
        User_note
        Custom_menu_value
        Project_Meeting

    End Enum
    ''' <summary>
    ''' S shows these names with underscores turned into spaces, so renaming a member changes the
    ''' text the user sees.
    ''' </summary>
    Public Enum StatusMessage
        Ready_sir
        Adding_new_user
        Modifying_user
        Deleting_user
        Adding_new_project
        Modifying_project
        Deleting_project
        Adding_meeting
        Loading_meetings_for_the_month
        Loading_todays_meetings
        Getting_meeting_details
        Modifying_meeting
        Deleting_meeting
        Adding_resources_to_project
        Deleting_resources_from_project
        Adding_tasktypes_to_project
        Deleting_tasktypes_from_project
        Adding_new_module
        Deleting_module
        Resetting_password
        Adding_new_task
        Modifying_task
        Deleting_task
        Getting_task_information
        Adding_new_query
        Modifying_query
        Executing_query
        Deleting_query
        Adding_new_variable
        Deleting_variable
        Saving_results
        Loading_task_list
        Getting_user_information
        Getting_user_list
        Getting_projects
        Getting_modules
        Getting_resources
        Getting_queries_list
        Getting_task_types
        Getting_variables
        Refreshing_task_view
        Refreshing_users
        Getting_mail_information
        Select_values_for_variables
        Getting_documenttypes
        Adding_new_document_type
        Updating_document_type_seq_no
        Deleting_document_type
        Getting_document_list
        Downloading_Selected_Document
        Deleting_Selected_Document
        Uploading_document
        Backingup_tables
        Restoring_tables
        Compressing_database
        Generating_report_please_wait
        Generating_report_for_deletable_items_please_wait
        Loading_work_distribution_for_selected_month
        Adding_a_quick_note
        Deleting_note
        Modifying_note
        Getting_all_notes
        Reading_note
        Loading_categories
        Adding_a_new_category
        Modifying_category
        Deleting_category
        Adding_new_custom_value
        Deleting_custom_value
        Modifying_custom_value
        Getting_custom_values
    End Enum
    Friend Enum UserType
        Undefined
        ProjectUser
        PrivilegedUser
        ProjectLead
        ProjectAdmin
        SuperAdmin
    End Enum

    ''' <summary>
    ''' Shows the code name as a critical message, e.g. No_Such_User_Exists becomes "No Such User
    ''' Exists".
    ''' </summary>
    Friend Sub RaiseError(ByVal ev As EvtCode)
        Dim emsg As String = ""
        emsg = [Enum].GetName(GetType(EvtCode), ev).Replace("_", " ")
        MsgBox(emsg, MsgBoxStyle.Critical)
    End Sub
    ''' <summary>
    ''' Builds the question from the item name, e.g. Project_task gives "Do you really want to
    ''' delete the Project task"; any answer but No counts as confirmation.
    ''' </summary>
    Friend Function ConfirmDelete(ByVal ev As ItemType) As Boolean
        Dim emsg As String = ""
        emsg = [Enum].GetName(GetType(ItemType), ev).Replace("_", " ")
        emsg = "Do you really want to delete the " + emsg
        If MsgBox(emsg, MsgBoxStyle.YesNo) = vbNo Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Shows the exception message and then resets the status bar to Ready sir through S.
    ''' </summary>
    Public Sub DE(ByVal ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
        S()
    End Sub

    ''' <summary>
    ''' Writes the readable enum name to the main form's status label; the Refresh repaints it at
    ''' once, so the text shows even while the UI thread is busy with synchronous work.
    ''' </summary>
    Public Sub S(Optional ByVal msg As StatusMessage = StatusMessage.Ready_sir)
        Dim stat As String = ""
        stat = [Enum].GetName(GetType(StatusMessage), msg).Replace("_", " ")
        newMain.tlstpStatus.Text = stat
        newMain.StatusStrip.Refresh()
    End Sub

    ''' <summary>
    ''' Runs when an async send finishes. On success the client is released, and a cancelled send
    ''' shows nothing. On error the message is shown in the mail status and smtpC is kept.
    ''' </summary>
    Private Sub smtpC_SendCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles smtpC.SendCompleted
        Dim token As String = CType(e.UserState, String)

        If e.Error Is Nothing Then
            If Not e.Cancelled Then
                SE("Mail sent successfully " + token)
            End If
            smtpC = Nothing
        Else
            SE("Mail not sent " + token + ": " + e.Error.Message)
        End If
    End Sub

    ''' <summary>
    ''' Mail status goes to its own label, apart from the general status that S writes.
    ''' </summary>
    Public Sub SE(ByVal msg As String)
        newMain.tlstpMailStatus.Text = msg
        newMain.StatusStrip.Refresh()
    End Sub
    ''' <summary>
    ''' Clearing SMTPPW makes the next SSL send ask for the password again. On Error Resume Next
    ''' lets the reload go ahead when RDR is Nothing or already closed.
    ''' </summary>
    Public Sub ResetforReconnect()
        SMTPPW = ""
        On Error Resume Next
        RDR.Close()
        newMain.LoadProjects()
    End Sub
    ''' <summary>
    ''' Admins connect directly as sladmin with the given password. Everyone else takes two stages:
    ''' log in as CONNECTID, read and decrypt the data access user's password into SLPW with SLKey,
    ''' then reconnect as SLUSERID. CON must be closed on entry, because Open fails on an open
    ''' connection.
    ''' </summary>
    Friend Function GetSLConnectPWAndConnect(ByVal isAdmin As Boolean, Optional ByVal pw As String = "") As Boolean
        If isAdmin Then
            Try
                constr = String.Format(CONTEMP, SERVER, "sladmin", pw)
                CON.ConnectionString = constr
                CON.Open()
                Return True
            Catch ex As Exception
                DE(ex)
                Return False
            End Try
        End If
        'connects as the SLCONNECT user, reads the password of the data access user and stores it in SLPW
        constr = String.Format(CONTEMP, SERVER, CONNECTID, CONNECTPW)
        CON.ConnectionString = constr
        Try
            CON.Open()
        Catch ex As NpgsqlException
            DE(ex)
            Return False
        End Try
        ' The column name is quoted because it is spelled password in the query.
        CMD.CommandText = "SELECT ""password"" FROM REFERENCE.CONNECTION WHERE CONNECTID='" & SLUSERID & "'"
        CMD.Connection = CON
        RDR = CMD.ExecuteReader
        If RDR.Read Then
            Try
                Dim en As New Encryptor
                ' A value that cannot be decrypted with SLKey is reported as a corrupt password
                ' instead of a connection error.
                SLPW = en.DecryptTripleDES(RDR.Item(0), SLKey)
            Catch ex As Exception
                RaiseError(EvtCode.Data_Access_User_Password_Corrupt)
                RDR.Close()
                RDR.Dispose()
                Return False
            End Try
        Else
            RaiseError(EvtCode.No_Entry_For_Data_Access_User)
            RDR.Close()
            RDR.Dispose()
            Return False
        End If
        RDR.Close()
        RDR.Dispose()
        ' Closed before the connection string is replaced, since it cannot be changed while the
        ' connection is open.
        CON.Close()
        Try
            constr = String.Format(CONTEMP, SERVER, SLUSERID, SLPW)
            CON.ConnectionString = constr
            CON.Open()
            Return True
        Catch ex As NpgsqlException
            DE(ex)
            Return False
        End Try
    End Function


End Module
