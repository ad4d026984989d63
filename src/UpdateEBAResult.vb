Imports System.Runtime.Serialization

''' <summary>
''' Object that represents result of updating the household benefits
''' </summary>
<DataContract()> _
Public Class UpdateEBAResult

    ''' <summary>
    ''' Nothing when no status was set or received.
    ''' </summary>
    Private _statusCode As String
    ''' <summary>
    ''' Stays Nothing unless assigned, and a result read from a message without a header also
    ''' has Nothing here, so check before use.
    ''' </summary>
    Private _messageHeader As MessageHeader


    ''' <summary>
    ''' Gets ot sets the Status Code
    ''' </summary>
    <DataMember()> _
    Public Property StatusCode() As String
        Get
            Return Me._statusCode
        End Get
        Set(ByVal value As String)
            Me._statusCode = value
        End Set
    End Property

    ''' <summary>
    ''' Gets ot sets the _messageHeader
    ''' </summary>
    <DataMember()> _
    Public Property MessageHeader() As MessageHeader
        Get
            Return Me._messageHeader
        End Get
        Set(ByVal value As MessageHeader)
            Me._messageHeader = value
        End Set
    End Property

End Class
