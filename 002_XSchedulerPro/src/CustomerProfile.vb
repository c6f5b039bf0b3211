''' <summary>
''' A data holder for one client's ID, contact details and trial flag.
''' </summary>
Public Class CustomerProfile
    Property ClientID As Integer
    Property Name As String
    Property CellNumber As String
    Property EmailAddress As String
    Property ISTrial As Boolean
End Class
