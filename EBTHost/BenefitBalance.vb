''' <summary>
''' Data contract of one benefit balance of a household.
''' </summary>
<DataContract()> _
Public Class BenefitBalance

End Class
