Imports System.IO
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports XScheduler.Pro.Encryption
Imports System.ServiceModel
Imports XScheduler.Pro.Services.Registration

''' <summary>
''' Holds trial and activation state for one run; InitTrial fills TrialKey, InstallDate, ExpireDate
''' and IsNetworkOffline, which IsExpired, ActivateProduct and GetActivation then read, so it has to
''' be called first.
''' </summary>
Public Class TrialEnforcement

#Region "Trial Code"

#Region "Properties"
    Public Property TrialKey As Guid
    Public Property ActivationKey As Guid

    Public Property ExpireDate As Date
    Public Property InstallDate As Date
    Public Property DaysRemaining As Integer

    Public Property IsActivated As Boolean

    Public Property TodaysDate As Date

    Public Property IsNetworkOffline As Boolean

    ''' <summary>
    ''' Supplies the network date that IsExpired prefers over the local clock.
    ''' </summary>
    Private Property TimeService As TimeService = New TimeService

    ''' <summary>
    ''' One SOAP client serves registration, activation and activation-status calls.
    ''' </summary>
    Dim RegService As SoftwareRegistrationSoapClient = New SoftwareRegistrationSoapClient
    ''' <summary>
    ''' A folder in Documents whose existence marks the trial as already initialised; it holds
    ''' CoreSystem.dat and the activation marker file.
    ''' </summary>
    Dim hideDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\System32"

#End Region

    ''' <summary>
    ''' This initializes the trial components and links with registration services
    ''' </summary>
    Public Sub InitTrial()

        Dim reg As Registration = New Registration

        ' Captured once here; later activation calls use this value rather than re-checking the
        ' network.
        IsNetworkOffline = IIf(My.Computer.Network.IsAvailable = False, True, False)

        If IsFirstLoad() = True Then

            Dim key As String = RegService.RegisterProductWithoutEmail("XScheduler.Pro", "00000000-0000-0000-0000-000000000000")
            ' The server reply is AES-encrypted XML describing a Registration; the decrypt
            ' parameters have to match the server's.
            Dim decryptedKey As String = AESEncryption.Decrypt(key, Globals.SecurityKey, "SALT-PLACEHOLDER", "SHA1", 2, "IV-PLACEHOLDER16", 256) 'MUST USE SAME KEY AS SERVERSIDE

            reg = XScheduler.Pro.Data.XmlUtils.DeserializeXml(Of Registration)(decryptedKey)

            InstallDate = reg.RegisteredDate

            ' The trial runs 10 days from the server's registration date: registered on day 0, it
            ' expires on day 10.
            ExpireDate = InstallDate.AddDays(10)

            If My.Computer.FileSystem.DirectoryExists(hideDir) = False Then
                My.Computer.FileSystem.CreateDirectory(hideDir)
            End If

            Dim info As DirectoryInfo = New DirectoryInfo(hideDir)
            ' Assigning replaces every existing attribute of the folder with Hidden alone.
            info.Attributes = FileAttributes.Hidden

            TrialKey = reg.TrialKey

            ' The record is "install*expire*trialkey", stored as Base64 of its UTF-8 bytes both in
            ' the file and in the registry so either copy can restore it.
            Dim s_InstallData As String = String.Format("{0}*{1}*{2}", InstallDate.ToShortDateString(), ExpireDate.ToShortDateString(), TrialKey)
            Dim b_InstallData As Byte() = System.Text.Encoding.UTF8.GetBytes(s_InstallData)

            My.Computer.FileSystem.WriteAllText(hideDir & "\CoreSystem.dat", Convert.ToBase64String(b_InstallData), False)

            WriteRegistryKeys("TrialKey", Convert.ToBase64String(b_InstallData))
            ' IsFirstLoad also checks Loaded, so the first-run branch is skipped even if the
            ' folder is later removed.
            WriteRegistryKeys("Loaded", "True")
            WriteRegistryKeys("IsActivated", "False")

            My.Settings.TrialKey = TrialKey.ToString
            My.Settings.Save()
        Else

            Dim s_InstallData As String = String.Empty

            ' The file copy wins when present; the registry copy is the fallback.
            If My.Computer.FileSystem.FileExists(hideDir & "\CoreSystem.dat") = True Then
                s_InstallData = My.Computer.FileSystem.ReadAllText(hideDir & "\CoreSystem.dat")
            Else
                s_InstallData = ReadRegistryValue("TrialKey")
            End If

            If s_InstallData <> String.Empty Then

                Dim b_InstallData As Byte() = Convert.FromBase64String(s_InstallData)
                Dim s_InstallDataBlock As String = System.Text.Encoding.UTF8.GetString(b_InstallData)
                ' The parts come back in the order written above; Date.Parse reads them with the
                ' current culture, matching ToShortDateString only while that culture is
                ' unchanged.
                Dim InstallData() As String = s_InstallDataBlock.Split("*"c)

                InstallDate = Date.Parse(InstallData(0))
                ExpireDate = Date.Parse(InstallData(1))
                TrialKey = Guid.Parse(InstallData(2))

            End If

        End If

    End Sub

    ''' <summary>
    ''' Check if the current software is expired on not
    ''' </summary>
    Public Function IsExpired() As Boolean
        ' Any expiry trace left by WriteExpiredTrack marks the trial expired regardless of the
        ' stored dates.
        If CheckPreviousInstall(True) = True Then
            Return True
        End If

        ' An unset Date equals Nothing; the network date is cut to its day through the short date
        ' string and converted back to a Date.
        If TodaysDate = Nothing Then
            TodaysDate = TimeService.GetNISTDate(True).ToShortDateString()
        End If

        ' Falls back to the local clock only when TodaysDate is still the default value.
        If TodaysDate = Nothing Then
            TodaysDate = Date.Now
        End If
        ' DateDiff counts day boundaries from today to ExpireDate: on day 8 of 10 it gives 2, and
        ' on the expiry day 0, which counts as expired.
        Dim diff As Long = DateDiff(DateInterval.Day, TodaysDate, ExpireDate)

        DaysRemaining = diff

        If diff <= 0 Then
            ' Leaves persistent traces so later runs report expiry through CheckPreviousInstall
            ' even if the dates are altered.
            WriteExpiredTrack()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks if the app is being launched for the first time
    ''' </summary>
    Public Function IsFirstLoad() As Boolean
        ' Or does not short-circuit, so the registry is read even when the folder exists; either
        ' marker means the app has been loaded before.
        If (My.Computer.FileSystem.DirectoryExists(hideDir)) Or (ReadRegistryValue("Loaded") = "True") Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Read the provided activation key and process the encrypted output for activation
    ''' </summary>
    Public Function ActivateProduct(ByVal m_ActivationKey As Guid)

        ' Offline activation is refused with a message and no server call.
        If IsNetworkOffline = True Then
            IsActivated = False
            Return "You Must Be Connected To The Internet To Activate Your Product."
        End If

        ' Comparing a Guid to Nothing tests for Guid.Empty; an empty key returns Nothing instead
        ' of a message.
        If m_ActivationKey <> Nothing Then
            Dim activationResult As String = RegService.ActivateSoftware(TrialKey.ToString(), m_ActivationKey.ToString(), "XScheduler.Pro")

            ' Only an "Activated" reply changes local state; every other reply just maps to a
            ' message.
            Select Case activationResult
                Case "Activated"

                    WriteRegistryKeys("IsActivated", "True")
                    WriteRegistryKeys("ActivationKey", m_ActivationKey.ToString)

                    ' The marker file is written only when the hidden folder already exists.
                    WriteOfflineActivation()

                    IsActivated = True

                    Return "Your Trial Is Now Activated."

                Case "Invalid"
                    Return "Inavlid Activation Key."
                Case "Duplicate"
                    Return "This key combination has already been used."
                Case "Error"
                    Return "There was an error with your activation."
                Case Else
                    Return "There was an error with your activation."
            End Select
        Else
            Return Nothing
        End If
    End Function

    Private Sub WriteOfflineActivation()
        If My.Computer.FileSystem.DirectoryExists(hideDir) = True Then
            My.Computer.FileSystem.WriteAllText(hideDir & "\ActivationCore_AE568221.dat", "True", False)
        End If
    End Sub

    ''' <summary>
    ''' Used when offline: activation counts only if both the marker file and the registry flag are
    ''' present.
    ''' </summary>
    Public Function CheckOfflineActivation() As Boolean

        Dim exists As Integer = 0
        If My.Computer.FileSystem.FileExists(hideDir & "\ActivationCore_AE568221.dat") = True AndAlso
            ReadRegistryValue("IsActivated") = True Then
            exists = 1
        End If

        If exists = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Write registry keys for trial-related purposes
    ''' </summary>
    Private Sub WriteRegistryKeys(ByVal name As String, ByVal value As String)
        ' The CreateSubKey call makes sure the parent key exists; the values themselves go into
        ' its License subkey, which SetValue creates when missing.
        Dim regKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\TalneMex\XScheduler.Pro")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TalneMex\XScheduler.Pro\License", name, value)
    End Sub

    ''' <summary>
    ''' Read specific value from registry based on the provided name as string
    ''' </summary>
    Public Function ReadRegistryValue(ByVal name As String, Optional ByVal defaultValue As String = "Error")
        ' Missing or empty values are normalised to "Error", so callers compare the result against
        ' "Error" or "True".
        Dim value = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TalneMex\XScheduler.Pro\License", name, defaultValue)
        If value <> "Error" AndAlso value <> String.Empty Then
            Return value
        Else
            Return "Error"
        End If

    End Function

    Public Sub WriteExpiredTrack()
        ' ExpTrial.dat sits directly in Documents, not inside hideDir; the directory branch only
        ' decides whether hideDir is created first.
        Dim filePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ExpTrial.dat"
        If My.Computer.FileSystem.DirectoryExists(hideDir) = True Then
            My.Computer.FileSystem.WriteAllText(filePath, "True", False)
        Else
            My.Computer.FileSystem.CreateDirectory(hideDir)
            My.Computer.FileSystem.WriteAllText(filePath, "True", False)
        End If

        ' The created Installed subkey is the registry trace that CheckPreviousInstall looks for.
        Dim regKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\TalneMex\XScheduler.Pro\Installed")
    End Sub

    ''' <summary>
    ''' Retrieve activation key status from the server
    ''' </summary>
    Public Function GetActivation() As Boolean
        ' Without a trial key there is nothing to check, so the product counts as not activated.
        If TrialKey <> Nothing Then

            If IsNetworkOffline = True Then
                Dim isOfflineActivated As Boolean = CheckOfflineActivation()
                IsActivated = isOfflineActivated
                Return isOfflineActivated
            End If

            ' The server answers "Error" or a Boolean string for this trial key.
            Dim value As String = RegService.IsActivated(TrialKey.ToString(), "XScheduler.Pro")

            If value <> "Error" Then
                Dim exists As Integer = 0
                ' Activation needs both the local registry flag and the server's confirmation.
                If ReadRegistryValue("IsActivated") = True AndAlso
                Boolean.Parse(value) = True Then
                    exists = 1
                End If

                If exists = 1 Then
                    IsActivated = True
                    Return True
                Else
                    IsActivated = False
                    Return False
                End If
            Else
                IsActivated = False
                Return False
            End If
        Else
            IsActivated = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Check if this software was previously installed
    ''' </summary>
    Public Function CheckPreviousInstall(ByVal AllTraces As Boolean) As Boolean
        ' With AllTraces False nothing is checked and the result is False.
        If AllTraces = True Then
            Dim filePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ExpTrial.dat"
            If My.Computer.FileSystem.FileExists(filePath) = True Then
                Return True
            End If

            If RegistryKeyExist("Software\TalneMex\XScheduler.Pro\Installed") Then
                Return True
            End If

        End If

        Return False
    End Function

    ''' <summary>
    ''' Check existance of given registry key if it's available or not 
    ''' </summary>
    Public Function RegistryKeyExist(ByVal name As String)

        Dim isExists As Boolean = False

        Try
            ' OpenSubKey returns Nothing when the key is missing, which leaves isExists False.
            Dim key As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(name)

            If key IsNot Nothing Then
                isExists = True
            End If
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try

        Return isExists
    End Function

#End Region

    ''' <summary>
    ''' Get unique hardware signature
    ''' </summary>
    Public Shared Function GetComputerId() As String
        ' An empty string is returned when no network is available.
        Dim cpuInfo As String = ""

        If NetworkInterface.GetIsNetworkAvailable() Then

            Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()

            ' Only the first interface in the list is used; its address bytes are joined as
            ' uppercase hex pairs with dashes, such as "00-1A-2B-3C-4D-5E".
            Dim pa As PhysicalAddress = nics(0).GetPhysicalAddress()

            Dim bytes() As Byte = pa.GetAddressBytes()

            For i As Integer = 0 To bytes.Length - 1
                cpuInfo += bytes(i).ToString("X2")

                If (i <> bytes.Length - 1) Then
                    cpuInfo += "-"
                End If
            Next

        End If

        Return cpuInfo
    End Function


End Class
