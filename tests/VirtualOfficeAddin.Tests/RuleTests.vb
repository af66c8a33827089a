' The rules and error paths that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub ExplorerUiDropsThePreviousContactsNumbers()
        Using outlook As New Harness
            outlook.Run("add Ann Lee; Business=555-0100; Mobile=555-0101", "add Bob Roe; Home=555-0200")
            ' Selecting Ann and then Bob must remove all of Ann's 555-01xx entries and list only
            ' Bob's Home, twice.
            Dim shown = outlook.Run("select 1", "select 2", "show")
            Assert.DoesNotContain("555-01", shown)
            Assert.Equal(2, Harness.Occurrences(shown, "Home:  555-0200"))
        End Using
    End Sub

    <Fact>
    Public Sub ContactUpdateNeedsSettingsAndReportsAnswersAndFailures()
        ' Contact uploads share the call's three outcomes: a missing pin asks for settings, and a
        ' wrong pin shows the service's answer.
        Using outlook As New Harness(pin:=Nothing, contactUpload:=1)
            outlook.Run("add Ann Lee; Business=555-0100")
            Assert.Equal({"Please configure phone and password under 'Tools > Options > Virtual Office'"}, outlook.Messages)
        End Using
        Using outlook As New Harness(pin:="8", contactUpload:=1)
            outlook.Run("add Ann Lee; Business=555-0100")
            Assert.Equal({"Response: ERROR wrong password"}, outlook.Messages)
        End Using
        Using outlook As New Harness(contactUpload:=1, serviceUp:=False)
            outlook.Run("add Ann Lee; Business=555-0100")
            ' When the service is down, the message starts with "Error updating contacts: "
            ' instead of the call's prefix.
            Assert.StartsWith("Error updating contacts: ", outlook.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub RefusedFullUploadLeavesItToBeDoneAgain()
        Using outlook As New Harness(phone:=Nothing, pin:=Nothing)
            outlook.Run("add Ann Lee; Business=555-0100")
            ' Pin "8" makes the service refuse the initial full upload, so its answer is the last
            ' message shown.
            outlook.OptionsSteps.Enqueue(JobTests.TurnUploadOn("5551234", "8"))
            outlook.Run("options")
            Assert.Equal("Response: ERROR wrong password", outlook.Messages.Last())
            ' The completed flag is never written and the reload flag is left at 1, so the full
            ' upload will be tried again.
            Assert.Null(Harness.Setting("FirstContactUploadCompleted"))
            Assert.Equal(1, Harness.Setting("FullContactReloadNeeded"))
        End Using
    End Sub

    <Fact>
    Public Sub LaterFullUploadAddsToTheAddressBook()
        Using outlook As New Harness
            ' With the first upload already marked done, the next full upload no longer carries
            ' "address book replaced"; it adds to the existing address book.
            Registry.SetValue("HKEY_CURRENT_USER\" & Harness.SettingsKey, "FirstContactUploadCompleted", 1)
            outlook.Run("add Ann Lee; Business=555-0100")
            outlook.OptionsSteps.Enqueue(JobTests.TurnUploadOn("5551234", "9"))
            outlook.Run("options")
            Assert.StartsWith("Upload of 1 number(s); address book:", outlook.ProviderLog.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub OptionsPageChecksUploadWhenTheSettingIsAbsent()
        Using outlook As New Harness
            ' Removing ContactUpload shows that the options page ticks upload when the value is
            ' absent. Cancel then closes the page without saving.
            Registry.CurrentUser.OpenSubKey(Harness.SettingsKey, True).DeleteValue("ContactUpload")
            Dim isChecked As Boolean
            outlook.OptionsSteps.Enqueue(Sub(f)
                                             isChecked = CType(Harness.Find(f, "ContactsSyncCheckBox"), CheckBox).Checked
                                             Harness.Press(f, "Cancel")
                                         End Sub)
            outlook.Run("options")
            Assert.True(isChecked)
        End Using
    End Sub
End Class
