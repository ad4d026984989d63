''' <summary>
''' Base data contract of a household member.
''' </summary>
<DataContract()> _
Public Class HouseholdMember

End Class
