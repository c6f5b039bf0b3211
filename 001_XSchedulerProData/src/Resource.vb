''' <summary>
''' Plain data holder pairing a name and an integer ResID with a drawing color, with setters that
''' assign without validation and no link to Appointment.Resource beyond both being integers.
''' </summary>
Public Class Resource

#Region "Member Variables"

    Private name_ As String
    Private res_id As Integer
    Private res_color As System.Drawing.Color

#End Region

#Region "Properties"

    Public Property Name() As String
        Get
            Return name_
        End Get
        Set(ByVal value As String)
            name_ = value
        End Set
    End Property

    Public Property ResID() As Integer
        Get
            Return res_id
        End Get
        Set(ByVal value As Integer)
            res_id = value
        End Set
    End Property

    Public Property ResColor() As System.Drawing.Color
        Get
            Return res_color
        End Get
        Set(ByVal value As System.Drawing.Color)
            res_color = value
        End Set
    End Property

#End Region


End Class
