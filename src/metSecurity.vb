''' <summary>
''' Plain data holder with one name string and two unvalidated Double fields.
''' </summary>
Public Class metSecurity
    Public stName As String
    Public stClPr As Double
    Public stVol As Double
End Class
