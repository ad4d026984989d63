''' <summary>
''' Data contract of one food benefit of a monthly food benefit.
''' </summary>
<DataContract()> _
Public Class Foodbenefit

End Class
