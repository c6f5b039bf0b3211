Imports System.Xml.Serialization

''' <summary>
''' A plain serializable data record with public read-write properties and no behavior, using Guids
''' for the trial and activation keys.
''' </summary>
<Serializable()> _
Public Class Registration
    Public Property RegistrationID() As Integer
    Public Property SoftwareName() As String
    Public Property EmailAddress() As String
    Public Property RegisteredDate() As DateTime
    Public Property TrialKey() As Guid
    Public Property ActivationKey() As Guid
    Public Property IsSuspened() As Boolean
    Public Property IsActivated() As Boolean
    Public Property ActivationCount() As Integer
End Class
