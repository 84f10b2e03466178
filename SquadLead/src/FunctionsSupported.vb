''' <summary>
''' Holds nine independent Boolean flags, each False until set, with no logic linking them.
''' </summary>
Friend Class FunctionsSupported
    Friend None As Boolean
    Friend Tasks As Boolean
    Friend DocumentsAndMeetings As Boolean
    Friend MailSend As Boolean
    Friend Report As Boolean
    Friend Queries As Boolean
    Friend Deletable As Boolean
    Friend MultipleProjects As Boolean
    Friend Backup As Boolean
End Class
