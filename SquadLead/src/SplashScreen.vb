Imports System.Windows.Forms
Imports System.IO

Friend NotInheritable Class SplashScreen

    ''' <summary>
    ''' The designer Version text is the format string, so keep its {0} and add no other braces, or
    ''' String.Format throws.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  

        'Application title
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            'If the application title is missing, use the application name, without the extension
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        'Format the version information using the text set into the Version control at design time as the
        '  formatting string.  This allows for effective localization if desired.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.ToString)
        ' ApplicationType is read only here, so set it before showing the splash.
        lblType.Text = ApplicationType
        Copyright.Text = My.Application.Info.Copyright

    End Sub

End Class
