''' <summary>
''' A TextBox for text that goes to the database. TextAsIs is the text exactly as it stands in the
''' box; the query window runs it and Login splits its setup scripts from it.
''' </summary>
Friend Class DBTextbox
    Inherits TextBox

    Public Property TextAsIs() As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

End Class
