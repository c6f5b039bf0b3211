Imports System.Xml.Serialization

''' <summary>
''' Data for one appointment. XmlSerializer writes every public read/write property except
''' Remainder, so ID_ is saved too, under that exact name, even though it has no XmlElement
''' attribute.
''' </summary>
Public Class Appointment

#Region "Member Variables"

    Private _id As Integer
    Private _appointmentsList As AppointmentList
    Private end_ As DateTime
    Private subject_ As String
    Private start_ As DateTime
    Private location_ As String
    Private _remainder As Integer
    Private body_ As String
    Private idValue As Integer
    Private _resourceId As Integer
    Private resource_ As Integer

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Creates a new life appoitment.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' XmlSerializer needs the parameterless constructor above, so appointments read back by Load
    ''' never get a list reference. Only AddNew uses this one.
    ''' </summary>
    Public Sub New(ByVal list As AppointmentList)
        _appointmentsList = list
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Start date and time of an appoitnment.
    ''' </summary>
    ''' <value>DateTime</value>
    <XmlElement()> _
    Public Property Start() As DateTime
        Get
            Return Me.start_
        End Get
        Set(ByVal value As DateTime)
            ' The setters skip equal values but raise no change event. Bound screens learn of
            ' edits only if someone calls AppointmentList.OnListChanged.
            If Not Me.start_ = value Then
                Me.start_ = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' End date and time of the appointment.
    ''' </summary>
    ''' <value>DateTime</value>
    <XmlElement()> _
    Public Property [End]() As DateTime
        Get
            Return Me.end_
        End Get
        Set(ByVal value As DateTime)
            If Not Me.end_ = value Then
                Me.end_ = value
            End If
        End Set
    End Property

    <XmlElement()> _
    Public Property Resource() As Integer
        Get
            Return Me.resource_
        End Get
        Set(ByVal value As Integer)
            If Not Me.Resource = value Then
                Me.resource_ = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Body of an appoitnment.
    ''' </summary>
    ''' <value>String</value>
    <XmlElement()> _
    Public Property Body() As String
        Get
            Return Me.body_
        End Get
        Set(ByVal value As String)
            ' VB string comparison treats Nothing and "" as equal, so setting "" on a Nothing body
            ' keeps Nothing. Subject and Location behave the same.
            If Not Me.body_ = value Then
                Me.body_ = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Subject of an appoitnment.
    ''' </summary>
    ''' <value>String</value>
    <XmlElement()> _
    Public Property Subject() As String
        Get
            Return Me.subject_
        End Get
        Set(ByVal value As String)
            If Not Me.subject_ = value Then
                Me.subject_ = value
            End If
        End Set
    End Property

    Public Property ID_() As Integer
        Get
            Return Me.idValue
        End Get
        Set(ByVal value As Integer)
            If Not Me.idValue = value Then
                Me.idValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Location of an appointment.
    ''' </summary>
    ''' <remarks>This location is just a simple string. You can add to it your specific code. If you want 
    ''' to calculate the distance using GPS, you have to implement it yourself.</remarks>
    ''' <value>String</value>
    <XmlElement()> _
    Public Property Location() As String
        Get
            Return Me.location_
        End Get
        Set(ByVal value As String)
            If Not Me.location_ = value Then
                Me.location_ = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Remainder for the appoitnment.
    ''' </summary>
    ''' <value>Number</value>
    <XmlIgnoreAttribute()> _
    Public Property Remainder() As Integer
        Get
            ' Marked XmlIgnore, so it is not saved. Every appointment restored by Load has 0 here.
            Return Me._remainder
        End Get
        Set(ByVal value As Integer)
            If Not Me._remainder = value Then
                Me._remainder = value
            End If
        End Set
    End Property

#End Region

End Class
