Imports XScheduler.Pro.Data

''' <summary>
''' The tests in this fixture each build their own lists and objects, so none of them depends on
''' forms, settings or files.
''' </summary>
<TestFixture>
Public Class DataTests

    <Test>
    Public Sub SaveThenLoadRestoresTheAppointments()
        Dim list As New AppointmentList
        ' AddNew hands back the new item as Object, hence the CType; the item is already in the
        ' list, so fields set after the call still reach Save.
        Dim a As Appointment = CType(list.AddNew(), Appointment)
        a.Subject = "Dentist"
        a.Start = New Date(2026, 12, 16, 9, 0, 0)
        a.End = New Date(2026, 12, 16, 10, 0, 0)
        a.Body = "Check-up"
        a.Resource = 2

        Dim back As New AppointmentList
        ' Loading into a second, fresh list shows that the saved text alone carries every field,
        ' Resource included.
        back.Load(list.Save())

        Assert.That(back.Count, [Is].EqualTo(1))
        Assert.That(back(0).Subject, [Is].EqualTo("Dentist"))
        Assert.That(back(0).Start, [Is].EqualTo(a.Start))
        Assert.That(back(0).End, [Is].EqualTo(a.End))
        Assert.That(back(0).Body, [Is].EqualTo("Check-up"))
        Assert.That(back(0).Resource, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub EmptyListSavesNothingAndEmptyTextLeavesTheListAlone()
        ' An empty list must save as an empty string, which the next lines feed back to Load.
        Assert.That(New AppointmentList().Save(), [Is].EqualTo(String.Empty))

        Dim list As New AppointmentList
        list.Add(New Appointment With {.Subject = "Kept"})
        ' Both loads get empty text, and the one appointment already present must survive each, so
        ' empty input may neither clear nor replace the list.
        list.Load("")
        list.Load(New AppointmentList().Save())
        Assert.That(list.Count, [Is].EqualTo(1))
        Assert.That(list(0).Subject, [Is].EqualTo("Kept"))
    End Sub

    <Test>
    Public Sub BindingCodeSearchesOnlyWhereTheListSaysItCan()
        ' Typed as IBindingList so the calls go through the interface, as binding code would make
        ' them.
        Dim list As ComponentModel.IBindingList = New AppointmentList
        list.AddNew()
        Dim subject As ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(GetType(Appointment))("Subject")
        ' Find is reached only when SupportsSearching is True, and neither branch may throw.
        Assert.DoesNotThrow(Sub() If list.SupportsSearching Then list.Find(subject, "Dentist"))
    End Sub

End Class

<TestFixture>
Public Class EncryptionTests

    <Test>
    Public Sub PasswordEncryptedAsOptionsDoesDecryptsAsLoginDoes()
        ' frmOptions.bbSave_ItemClick names every argument; AuthenticationManager.Login takes the defaults.
        Dim cipher As String = XScheduler.Pro.Encryption.AESEncryption.Encrypt("s3cret pass", XScheduler.Pro.Globals.SecurityKey, "Kosher", "SHA1", 2, "OFRna73m*aze01xY", 256)

        ' The ciphertext must differ from the plain text, Decrypt with only the key must give it
        ' back, and empty input must encrypt to empty text.
        Assert.That(cipher, [Is].Not.EqualTo("s3cret pass"))
        Assert.That(XScheduler.Pro.Encryption.AESEncryption.Decrypt(cipher, XScheduler.Pro.Globals.SecurityKey), [Is].EqualTo("s3cret pass"))
        Assert.That(XScheduler.Pro.Encryption.AESEncryption.Encrypt("", XScheduler.Pro.Globals.SecurityKey), [Is].EqualTo(""))
    End Sub

End Class

<TestFixture>
Public Class NotificationTests

    <Test>
    Public Sub SendSmsRefusesAnEmptyNumberOrMessage()
        ' Each call leaves one of the two values empty and must return False.
        Assert.That(XScheduler.Pro.Notifications.SendSMS("", "Subject: Call Ann"), [Is].False)
        Assert.That(XScheduler.Pro.Notifications.SendSMS("555-123-4567", ""), [Is].False)
    End Sub

End Class
