''' <summary>
''' Holds shared state: the trial enforcement object and the paths of the appointment and resource
''' XML stores. InitApplication must run before those paths are read. It also writes entries to the
''' application log and shows message boxes titled with the product name.
''' </summary>
Public Module ApplicationSettings
    Public TrialEnforce As New TrialEnforcement 
    Public IsDataStoreSetup As Boolean
    Public AppointmentDataStore As String
    Public ResourceDataStore As String

    Public Sub InitApplication()
        AppointmentDataStore = Application.StartupPath + "\Data\Appointments.xml"
        ResourceDataStore = Application.StartupPath + "\Data\Resources.xml"

        ' Both paths are built onto the startup path, so neither is empty here, and the flag is
        ' set whenever this runs.
        If AppointmentDataStore <> String.Empty And ResourceDataStore <> String.Empty Then
            IsDataStoreSetup = True
        End If
    End Sub

    Public Sub WriteLog(ByVal Message As String, _
                        Optional ByVal entryType As TraceEventType = TraceEventType.Error)
        My.Application.Log.WriteEntry(Message, entryType)
    End Sub

    Public Sub DisplayDialog(ByVal message As String, ByVal icn As MessageBoxIcon)
        If message = String.Empty Then Return
        DevExpress.XtraEditors.XtraMessageBox.Show(message, Application.ProductName, MessageBoxButtons.OKCancel, icn)
    End Sub

    Public Function DisplayDialog(ByVal message As String, ByVal icn As MessageBoxIcon, ByVal isResult As Boolean) As System.Windows.Forms.DialogResult
        ' An empty message shows nothing, and None tells the caller that no dialog appeared.
        If message = String.Empty Then Return System.Windows.Forms.DialogResult.None

        Return DevExpress.XtraEditors.XtraMessageBox.Show(message, Application.ProductName, MessageBoxButtons.OKCancel, icn)
    End Function
End Module
