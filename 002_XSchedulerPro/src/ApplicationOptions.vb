#Region "#Imports"
Imports System
Imports DevExpress.XtraScheduler
#End Region ' #Imports

#Region "#ApplicationOptions"
''' <summary>
''' Holds app-wide view settings in shared properties that InitAppOptions fills from saved user
''' settings. Until InitAppOptions runs, they keep the default values of their types.
''' </summary>
Public Class ApplicationOptions
	#Region "Properties"
	Public Shared Property DefaultViewType As SchedulerViewType
	Public Shared Property ViewTimeScale As Integer
	#End Region ' Properties


	#Region "Methods"
	Public Shared Sub InitAppOptions()
		DefaultViewType = ParseViewType(My.Settings.DefaultViewType)
		' A stored time scale of 0 means unset and falls back to 15. Any other stored value is
		' used as it is.
		ViewTimeScale = If(My.Settings.TimeScale = 0, 15, My.Settings.TimeScale)
	End Sub

	''' <summary>
	''' Matching is exact and case-sensitive. Nothing, an empty string, an unknown name or a
	''' differently cased name such as "month" all fall through to Day.
	''' </summary>
	Public Shared Function ParseViewType(view As String) As SchedulerViewType
		If view <> String.Empty Then
			Select Case view
				Case "Month"
					Return SchedulerViewType.Month
				Case "Timeline"
					Return SchedulerViewType.Timeline
				Case "Week"
					Return SchedulerViewType.Week
				Case "Work Week"
					Return SchedulerViewType.WorkWeek
				Case "Day"
					Return SchedulerViewType.Day
				Case "Gantt"
					Return SchedulerViewType.Gantt
			End Select
		End If
		Return SchedulerViewType.Day
	End Function
	#End Region ' Methods
End Class
#End Region ' #ApplicationOptions
