''' <summary>
''' A note window that creates or edits one row of FACTUALDATA.QUICKNOTES. Built with a nonzero note
''' id, it loads that row; built with zero, it starts blank and saving inserts a new row. Saving
''' compresses the rich text to bytes, writes the title, public flag and last-update user and time
''' through the shared ComFun command, refreshes the main window's notes and closes. The title label
''' becomes an editor on double-click and serves as a drag handle for moving the form, while Label1
''' works as a resize grip whose position sets the form size.
''' </summary>
Friend Class QuickNotes
  ''' <summary>
  ''' Note id being edited; 0 means a new note, and this value alone decides whether butSave_Click
  ''' inserts or updates.
  ''' </summary>
  Private _tag As Long
  Public Sub New(Optional ByVal ntid As Long = 0)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _tag = ntid
    If _tag <> 0 Then
      LoadNote() 'for modifying note
    End If

  End Sub

  Private Sub LoadNote()
    Try
      ComFun.S(ComFun.StatusMessage.Reading_note)
            ' Fields are read back by ordinal, so the reads of indexes 1 to 6 below depend on this
            ' column order; index 0 is selected but not read.
            Dim sql As String = "SELECT NOTEID,SUMMARY,NOTES,CREATOR,LASTUPTID,LASTUPTTIME,ISPUBLIC FROM FACTUALDATA.QUICKNOTES WHERE NOTEID=:NOTEID"
      CMD.Parameters.Clear()
      CMD.Parameters.AddWithValue("NOTEID", _tag)
      CMD.CommandText = sql
      RDR = CMD.ExecuteReader
      If RDR.Read() Then
        txtTitle.Text = RDR(1).ToString.Trim
        ' NOTES holds the compressed bytes written by butSave_Click, turned back into RTF here.
        DbRichTextbox1.Rtf = ComFun.DecompressBytes(RDR(2))
        lblCreatir.Text = RDR(3).ToString 'added 8-13-2012
        lblLastupdated.Text = RDR(4).ToString 'added 8-13-2012
        lblLastuptime.Text = RDR(5).ToString 'added 8-13-2012
        chkIspublic.Checked = CBool(RDR(6))
      End If
      RDR.Close()
      RDR.Dispose()
      ' Cleared after loading, so the stored text does not count as an edit when butClose_Click
      ' checks IsDirty.
      DbRichTextbox1.IsDirty = False
    Catch ex As Exception
      DE(ex)
    End Try
  End Sub

  Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
    Try
      If _tag = 0 Then 'insert
        S(ComFun.StatusMessage.Adding_a_quick_note)
        Dim sql As String = "INSERT INTO FACTUALDATA.QUICKNOTES(PROJECT,SUMMARY,NOTES,CREATOR,ISPUBLIC,LASTUPTID,LASTUPTTIME) VALUES(:PROJECT,:SUMMARY,:NOTES,:CREATOR,:ISPUBLIC,:LASTUPTID,:LASTUPTTIME)" '8-18-2012
        ComFun.CMD.Parameters.Clear()
        ComFun.CMD.Parameters.AddWithValue("PROJECT", ComFun.Selected_project)
        ComFun.CMD.Parameters.AddWithValue("SUMMARY", txtTitle.Text.Trim)
        ' The type is set to Bytea so the compressed bytes are sent as binary rather than
        ' inferred.
        ComFun.CMD.Parameters.Add("NOTES", NpgsqlTypes.NpgsqlDbType.Bytea)
        ComFun.CMD.Parameters("NOTES").Value = ComFun.CompressBytes(DbRichTextbox1.Rtf)
        ComFun.CMD.Parameters.AddWithValue("CREATOR", WHOLOGGEDIN)
        ComFun.CMD.Parameters.AddWithValue("ISPUBLIC", chkIspublic.Checked)
        ComFun.CMD.Parameters.AddWithValue("LASTUPTID", WHOLOGGEDIN) 'added 8-13-2012
        ' The local time is stored as text; HH is 24-hour, so five past two in the afternoon
        ' becomes 14:05:00.
        ComFun.CMD.Parameters.AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss")) 'added 8-18-2012
        CMD.CommandText = sql
        CMD.Connection = ComFun.CON
        CMD.ExecuteNonQuery()
      Else 'update
        S(ComFun.StatusMessage.Modifying_note)
        Dim sql As String = "UPDATE  FACTUALDATA.QUICKNOTES SET SUMMARY=:SUMMARY,NOTES=:NOTES,ISPUBLIC=:ISPUBLIC,LASTUPTID=:LASTUPTID,LASTUPTTIME=:LASTUPTTIME  WHERE NOTEID=:NOTEID" 'LASTUPTTIME added 8-18-2012
        ComFun.CMD.Parameters.Clear()
        With ComFun.CMD.Parameters
          .AddWithValue("SUMMARY", txtTitle.Text.Trim)
          .Add("NOTES", NpgsqlTypes.NpgsqlDbType.Bytea)
          ComFun.CMD.Parameters("NOTES").Value = ComFun.CompressBytes(DbRichTextbox1.Rtf)
          .AddWithValue("LASTUPTID", WHOLOGGEDIN)
          .AddWithValue("ISPUBLIC", chkIspublic.Checked)
          .AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss")) 'added 8-18-2012
          .AddWithValue("NOTEID", _tag)
        End With
        CMD.Connection = ComFun.CON
        CMD.CommandText = sql
        CMD.ExecuteNonQuery()
      End If
      ' Refreshes the main window's list first, so the new or changed note appears there after
      ' this form closes.
      ComFun.newMain.RefreshNotes()
      Me.Close()
    Catch ex As Exception
      ' An exception skips Me.Close, so the form stays open with its unsaved contents.
      DE(ex)
    End Try
  End Sub


  Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
    If DbRichTextbox1.IsDirty Then
      Dim DR As DialogResult
      ' Yes goes through the save path, which closes the form only if saving succeeds; No discards
      ' and closes; Cancel leaves the form open.
      DR = MsgBox("Do you want to save the contents?", MsgBoxStyle.YesNoCancel)
      If DR = System.Windows.Forms.DialogResult.Yes Then
        butSave_Click(sender, e)
      ElseIf DR = System.Windows.Forms.DialogResult.No Then
        Me.Close()
      End If
    Else
      Me.Close()
    End If
  End Sub


  Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
  End Sub

  Private Sub lblTitle_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.DoubleClick
    txtTitle.Visible = True
    lblTitle.Visible = False
  End Sub

  Private Sub txtTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.LostFocus
    lblTitle.Visible = True
    txtTitle.Visible = False
  End Sub

  Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
    ' Keeps the label in step with the text box, so it shows the new title once LostFocus swaps
    ' the label back.
    lblTitle.Text = txtTitle.Text
  End Sub

  Dim prevX As Single
  Dim prevY As Single
  ''' <summary>
  ''' Records the press point in label coordinates; the mouse-move handler measures the drag from
  ''' it.
  ''' </summary>
  Private Sub lblTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
    If e.Button = Windows.Forms.MouseButtons.Left Then
      prevX = e.X
      prevY = e.Y
    End If
  End Sub

  Private Sub lblTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
    On Error Resume Next
    If e.Button = Windows.Forms.MouseButtons.Left Then
      ' The form moves by the pointer's offset from the press point, e.g. pressed at X=10 and now
      ' at X=25 moves it 15 right. The label moves with the form, so prevX stays valid.
      Me.Location = New Point(Me.Left - (prevX - e.X), Me.Top - (prevY - e.Y))
      Me.Refresh()
    End If
  End Sub

  Private Sub QuickNote_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    ' Width - 1 and Height - 1 keep the right and bottom edges of the outline inside the form.
    e.Graphics.DrawRectangle(Pens.Black, 0, 0, Me.Width - 1, Me.Height - 1)
  End Sub

  Private Sub Label1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.LocationChanged
    ' Keeps the grip at the bottom-right corner, e.g. Left 200 and Width 16 give a form 217 wide.
    Me.Size = New Size(Label1.Left + Label1.Width + 1, Label1.Top + Label1.Height + 1)
  End Sub

  Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
    If e.Button = Windows.Forms.MouseButtons.Left Then
      prevX = e.X
      prevY = e.Y
    End If
  End Sub

  Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
    Label1.Cursor = Cursors.SizeNWSE
    If e.Button = Windows.Forms.MouseButtons.Left Then
      ' Moves the grip by the drag offset, which fires LocationChanged and so resizes the form.
      Label1.Location = New Point(Label1.Left - (prevX - e.X), Label1.Top - (prevY - e.Y))
    End If

  End Sub

  Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
  End Sub

  Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
  End Sub

  Private Sub QuickNote_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    On Error Resume Next
    ' Repaints so the border outline is redrawn at the new size.
    Me.Invalidate()
    DbRichTextbox1.Width = Me.Width - 2
    ' The editor fills the height left after both panels, the grip and a 4-pixel margin, e.g. 300
    ' - 30 - 30 - 4 - 16 = 220.
    DbRichTextbox1.Height = Me.ClientRectangle.Height - Panel1.Height - Panel2.Height - 4 - Label1.Height
  End Sub
End Class
