Imports System.Runtime.Serialization

''' <summary>
''' Object that represents the household mailing address information.
''' </summary>
<DataContract()> _
Public Class HouseholdMailingAddress
    Inherits TALMEBEX.Services.EBTHost.BusinessObjects.MailingAddress

End Class
