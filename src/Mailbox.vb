''' <summary>
''' FrmControl keeps one Mailbox; no job calls a member of it.
''' </summary>
Public Class Mailbox
End Class
