Imports System.Runtime.Serialization

''' <summary>
''' Object containing infrmation about a particular message header.
''' </summary>
<DataContract()> _
Public Class MessageHeader

    ''' <summary>
    ''' Gets or sets the Information Specialist Person ID
    ''' </summary>
    <DataMember()> _
    Public Property StaffPersonId As Guid
    ''' <summary>
    ''' Get or sets the current ClinicID
    ''' </summary>
    <DataMember()> _
    Public Property ClinicID As Decimal
    ''' <summary>
    ''' Gets or sets the FunctionReturnCode.
    ''' </summary>
    <DataMember()> _
    Public Property FunctionReturnCode As String
    ''' <summary>
    ''' Gets or sets the ICDVersion
    ''' </summary>
    <DataMember()> _
    Public Property ICDVersion As String
    ''' <summary>
    ''' Gets or sets the InitiatingUserID
    ''' </summary>
    <DataMember()> _
    Public Property InitiatingUserID As String
    ''' <summary>
    ''' Gets or set the LocalAgencyID
    ''' </summary>
    <DataMember()> _
    Public Property LocalAgencyID As String
    ''' <summary>
    ''' Gets or sets the MessageType
    ''' </summary>
    <DataMember()> _
    Public Property MessageType As String

    ''' <summary>
    ''' Gets or sets the Password.
    ''' </summary>
    <DataMember()> _
    Public Property Password As String
    ''' <summary>
    ''' Gets or sets the TransmissionDateTime
    ''' </summary>
    <DataMember()> _
    Public Property TransmissionDateTime As Date
    ''' <summary>
    ''' Gets or sets the UniqueTransactionID
    ''' </summary>
    <DataMember()> _
    Public Property UniqueTransactionID As String
    ''' <summary>
    ''' Gets or sets the UserName.
    ''' </summary>
    <DataMember()> _
    Public Property Username As String
    ''' <summary>
    ''' Gets or sets the WICEBTSystemID 
    ''' </summary>
    <DataMember()> _
    Public Property WICEBTSystemID As String
    ''' <summary>
    ''' Gets or sets the WICMISSystemID
    ''' </summary>
    <DataMember()> _
    Public Property WICMISSystemID As String
    ''' <summary>
    ''' Gets or sets the WICStateAgencyID 
    ''' </summary>
    <DataMember()> _
    Public Property WICStateAgencyID As String
    ''' <summary>
    ''' Gets or sets the WorkstationID 
    ''' </summary>
    <DataMember()> _
    Public Property WorkstationID As String

End Class
