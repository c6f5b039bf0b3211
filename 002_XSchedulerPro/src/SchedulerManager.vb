''' <summary>
''' Saves and loads scheduler data as whole text files, one file per scheduler type, with the paths
''' taken from ApplicationSettings. WriteData overwrites the chosen file and returns True, or
''' returns False for empty or Nothing text or for a type it does not list. ReadData returns the
''' full file text, or Nothing for a type it does not list, and lets file errors such as a missing
''' file propagate.
''' </summary>
Public Class SchedulerManager
    Public Shared Function WriteData(ByVal serialized As String, ByVal type As SchedulerTypes) As Boolean
        If serialized <> String.Empty Then

            Select Case type

                Case SchedulerTypes.Appointment


                    My.Computer.FileSystem.WriteAllText(ApplicationSettings.AppointmentDataStore, serialized, False)
                    Return True


                Case SchedulerTypes.Resource


                    My.Computer.FileSystem.WriteAllText(ApplicationSettings.ResourceDataStore, serialized, False)
                    Return True


            End Select

        Else
            Return False
        End If
        Return False
    End Function

    Public Shared Function ReadData(ByVal type As SchedulerTypes) As String
        Select Case type
            Case SchedulerTypes.Appointment
                Return My.Computer.FileSystem.ReadAllText(ApplicationSettings.AppointmentDataStore)
            Case SchedulerTypes.Resource
                Return My.Computer.FileSystem.ReadAllText(ApplicationSettings.ResourceDataStore)
        End Select
        Return Nothing
    End Function
End Class
