''' <summary>
''' Edits a copy of a RichTextEdit's RTF in a larger box and copies it back only when OK is pressed.
''' The constructor keeps a reference to the source box, and Cancel closes without touching it.
''' </summary>
Friend Class FullScreenEdit
    Private richB As RichTextEdit

    Public Sub New(ByVal richbox As RichTextEdit, ByVal expNdd As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        richB = richbox
        ' The editor works on a copy, so the source box sees no edits until OK.
        DbRichTextbox1.Rtf = richbox.Rtf
        DbRichTextbox1.ExpNeeded = expNdd
        DbRichTextbox1.EnableShadow = False     ' don't allow shadow text in edit
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        richB.Rtf = DbRichTextbox1.Rtf
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FullScreenEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
