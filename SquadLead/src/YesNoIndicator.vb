''' <summary>
''' Shows a boolean as one of two images: setting Yes to true takes Panel1's background image and
''' false takes Panel2's, both stretched to fill this control.
''' </summary>
Friend Class YesNoIndicator

    Dim _yes As Boolean

    Friend Property Yes() As Boolean
        Get
            Return Me._yes
        End Get
        Set(ByVal value As Boolean)
            Me._yes = value
            If value = True Then
                ' Panel1 and Panel2 serve here only as image sources.
                Me.BackgroundImage = Panel1.BackgroundImage
                Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Else
                Me.BackgroundImage = Panel2.BackgroundImage
                Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            End If
        End Set
    End Property

End Class
