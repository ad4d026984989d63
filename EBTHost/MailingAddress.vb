''' <summary>
''' Base data contract of a mailing address.
''' </summary>
<DataContract()> _
Public Class MailingAddress

End Class
