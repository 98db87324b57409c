''' <summary>
''' FrmControl keeps one Mailbox; nothing calls a member of it.
''' </summary>
Public Class Mailbox
End Class
