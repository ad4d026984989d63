''' <summary>
''' Base data contract of a household's benefits.
''' </summary>
<DataContract()> _
Public Class HouseholdBenefit

End Class
