<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewTasks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewTasks))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lstQueries = New System.Windows.Forms.ListBox
        Me.lblQueries = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtQuery = New SquadLead.DBTextbox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkParsevars = New System.Windows.Forms.CheckBox
        Me.chkIsgeneric = New System.Windows.Forms.CheckBox
        Me.txtQueryname = New SquadLead.DBTextbox
        Me.lblQueryname = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnModifyquery = New System.Windows.Forms.Button
        Me.btnAddquery = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnFetchresults = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.lsvResults = New System.Windows.Forms.ListView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 368)
        Me.Panel1.TabIndex = 55
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SplitContainer2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(828, 368)
        Me.Panel6.TabIndex = 59
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel5)
        Me.SplitContainer2.Size = New System.Drawing.Size(828, 368)
        Me.SplitContainer2.SplitterDistance = 276
        Me.SplitContainer2.TabIndex = 59
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstQueries)
        Me.Panel2.Controls.Add(Me.lblQueries)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(276, 368)
        Me.Panel2.TabIndex = 55
        '
        'lstQueries
        '
        Me.lstQueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstQueries.FormattingEnabled = True
        Me.lstQueries.Location = New System.Drawing.Point(0, 15)
        Me.lstQueries.Name = "lstQueries"
        Me.lstQueries.Size = New System.Drawing.Size(276, 353)
        Me.lstQueries.TabIndex = 42
        '
        'lblQueries
        '
        Me.lblQueries.AutoSize = True
        Me.lblQueries.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblQueries.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQueries.Location = New System.Drawing.Point(0, 0)
        Me.lblQueries.Name = "lblQueries"
        Me.lblQueries.Size = New System.Drawing.Size(50, 15)
        Me.lblQueries.TabIndex = 41
        Me.lblQueries.Text = "&Queries"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtQuery)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(548, 368)
        Me.Panel5.TabIndex = 58
        '
        'txtQuery
        '
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtQuery.Location = New System.Drawing.Point(0, 37)
        Me.txtQuery.Multiline = True
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(548, 299)
        Me.txtQuery.TabIndex = 58
        Me.txtQuery.TextAsIs = ""
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkParsevars)
        Me.Panel3.Controls.Add(Me.chkIsgeneric)
        Me.Panel3.Controls.Add(Me.txtQueryname)
        Me.Panel3.Controls.Add(Me.lblQueryname)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(548, 37)
        Me.Panel3.TabIndex = 58
        '
        'chkParsevars
        '
        Me.chkParsevars.AutoSize = True
        Me.chkParsevars.Checked = True
        Me.chkParsevars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkParsevars.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkParsevars.Location = New System.Drawing.Point(454, 15)
        Me.chkParsevars.Name = "chkParsevars"
        Me.chkParsevars.Size = New System.Drawing.Size(94, 22)
        Me.chkParsevars.TabIndex = 54
        Me.chkParsevars.Text = "&Parse Variable"
        Me.chkParsevars.UseVisualStyleBackColor = True
        '
        'chkIsgeneric
        '
        Me.chkIsgeneric.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkIsgeneric.Location = New System.Drawing.Point(295, 15)
        Me.chkIsgeneric.Name = "chkIsgeneric"
        Me.chkIsgeneric.Size = New System.Drawing.Size(90, 22)
        Me.chkIsgeneric.TabIndex = 53
        Me.chkIsgeneric.Tag = "N"
        Me.chkIsgeneric.Text = "&Is generic"
        Me.chkIsgeneric.UseVisualStyleBackColor = True
        '
        'txtQueryname
        '
        Me.txtQueryname.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtQueryname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtQueryname.Location = New System.Drawing.Point(0, 15)
        Me.txtQueryname.MaxLength = 200
        Me.txtQueryname.Name = "txtQueryname"
        Me.txtQueryname.Size = New System.Drawing.Size(295, 21)
        Me.txtQueryname.TabIndex = 45
        Me.txtQueryname.TextAsIs = ""
        '
        'lblQueryname
        '
        Me.lblQueryname.AutoSize = True
        Me.lblQueryname.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblQueryname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQueryname.Location = New System.Drawing.Point(0, 0)
        Me.lblQueryname.Name = "lblQueryname"
        Me.lblQueryname.Size = New System.Drawing.Size(76, 15)
        Me.lblQueryname.TabIndex = 44
        Me.lblQueryname.Text = "Query Name"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnModifyquery)
        Me.Panel4.Controls.Add(Me.btnAddquery)
        Me.Panel4.Controls.Add(Me.btnDelete)
        Me.Panel4.Controls.Add(Me.btnFetchresults)
        Me.Panel4.Controls.Add(Me.butSave)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 336)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(548, 32)
        Me.Panel4.TabIndex = 57
        '
        'btnModifyquery
        '
        Me.btnModifyquery.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnModifyquery.Location = New System.Drawing.Point(87, 3)
        Me.btnModifyquery.Name = "btnModifyquery"
        Me.btnModifyquery.Size = New System.Drawing.Size(75, 25)
        Me.btnModifyquery.TabIndex = 47
        Me.btnModifyquery.Text = "&Modify query"
        Me.btnModifyquery.UseVisualStyleBackColor = True
        '
        'btnAddquery
        '
        Me.btnAddquery.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddquery.Location = New System.Drawing.Point(6, 3)
        Me.btnAddquery.Name = "btnAddquery"
        Me.btnAddquery.Size = New System.Drawing.Size(75, 25)
        Me.btnAddquery.TabIndex = 46
        Me.btnAddquery.Text = "&Add query"
        Me.btnAddquery.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDelete.Location = New System.Drawing.Point(168, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 25)
        Me.btnDelete.TabIndex = 48
        Me.btnDelete.Text = "&Delete query"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnFetchresults
        '
        Me.btnFetchresults.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFetchresults.Location = New System.Drawing.Point(249, 3)
        Me.btnFetchresults.Name = "btnFetchresults"
        Me.btnFetchresults.Size = New System.Drawing.Size(75, 25)
        Me.btnFetchresults.TabIndex = 49
        Me.btnFetchresults.Text = "&Fetch results"
        Me.btnFetchresults.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butSave.Image = Global.SquadLead.My.Resources.Resources.Save
        Me.butSave.Location = New System.Drawing.Point(454, 5)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(24, 23)
        Me.butSave.TabIndex = 54
        Me.butSave.UseVisualStyleBackColor = True
        '
        'lsvResults
        '
        Me.lsvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvResults.FullRowSelect = True
        Me.lsvResults.GridLines = True
        Me.lsvResults.Location = New System.Drawing.Point(0, 0)
        Me.lsvResults.Name = "lsvResults"
        Me.lsvResults.Size = New System.Drawing.Size(828, 235)
        Me.lsvResults.TabIndex = 56
        Me.lsvResults.UseCompatibleStateImageBehavior = False
        Me.lsvResults.View = System.Windows.Forms.View.Details
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lsvResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(828, 607)
        Me.SplitContainer1.SplitterDistance = 368
        Me.SplitContainer1.TabIndex = 57
        '
        'ViewTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 607)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ViewTasks"
        Me.Text = "View Report"
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lsvResults As System.Windows.Forms.ListView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstQueries As System.Windows.Forms.ListBox
    Friend WithEvents lblQueries As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtQuery As SquadLead.DBTextbox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkParsevars As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsgeneric As System.Windows.Forms.CheckBox
    Friend WithEvents txtQueryname As SquadLead.DBTextbox
    Friend WithEvents lblQueryname As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnModifyquery As System.Windows.Forms.Button
    Friend WithEvents btnAddquery As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFetchresults As System.Windows.Forms.Button
    Friend WithEvents butSave As System.Windows.Forms.Button
End Class
