' One test a job of shared/jobs.md, through the add-in as the stand-in host loads it.
Public Class JobTests

    <Fact>
    Public Sub Job01_RegisteredAddinIsLoadedAndUnregisteredIsNot()
        OutlookHost.Host.RegisterAddins(False)
        ' The key sits under the machine-wide Outlook Addins path, so the test reads it through
        ' Registry.LocalMachine rather than the current user's hive.
        Using key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Office\Outlook\Addins\VirtualOfficeAddin.AddinModule")
            Assert.Equal("Virtual Office Add-in", key.GetValue("FriendlyName"))
            Assert.Equal(3, key.GetValue("LoadBehavior"))
        End Using
        ' Each host writes its log to the StringWriter it is given, so a fresh writer for the
        ' second start keeps the later assertion from seeing the first run's "Loaded add-in" line.
        Dim output As New StringWriter
        Dim outlook As New OutlookHost.Host(output)
        outlook.Start()
        outlook.Quit()
        Assert.Contains("Loaded add-in Virtual Office Add-in", output.ToString())

        ' Passing True undoes the registration, as the Null check on the same key shows; a host
        ' started afterwards has nothing to load.
        OutlookHost.Host.RegisterAddins(True)
        Assert.Null(Registry.LocalMachine.OpenSubKey("Software\Microsoft\Office\Outlook\Addins\VirtualOfficeAddin.AddinModule"))
        output = New StringWriter
        outlook = New OutlookHost.Host(output)
        outlook.Start()
        Assert.Contains("No add-in is registered.", output.ToString())
    End Sub

    <Fact>
    Public Sub Job02_ContactEventsAreConnectedAtStartupAndRemovedAtQuit()
        ' With contactUpload:=1, each contact added goes to the provider, which logs it as
        ' "number|name", e.g. "555-0100|Ann Lee".
        Using outlook As New Harness(contactUpload:=1)
            outlook.Run("add Ann Lee; Business=555-0100")
            Assert.Contains("555-0100|Ann Lee", outlook.ProviderLog.ToString())
            ' Run executes its commands in order, so the add comes after "quit". Bob Roe missing
            ' from the log shows the contact events no longer reach the add-in once Outlook quits.
            outlook.Run("quit", "add Bob Roe; Business=555-0200")
            Assert.DoesNotContain("Bob Roe", outlook.ProviderLog.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub Job03_ExplorerUiFollowsTheSelection()
        Using outlook As New Harness
            ' Ann has Business and Mobile but no Home; Bob has only Home, and he must not leak
            ' into Ann's menus.
            outlook.Run("add Ann Lee; Business=555-0100; Mobile=555-0101", "add Bob Roe; Home=555-0200")
            Dim shown = outlook.Run("select 1", "show")
            ' Each of the selected contact's numbers is listed twice; Job05 clicks one copy found
            ' without a section and one under "Context menu".
            Assert.Equal(2, Harness.Occurrences(shown, "Business:  555-0100"))
            Assert.Equal(2, Harness.Occurrences(shown, "Mobile:  555-0101"))
            ' The NewLine right after the caption proves the single-contact case shows the button
            ' without "(disabled)".
            Assert.Contains("1. Click-to-Call" & Environment.NewLine, shown)
            Assert.DoesNotContain("Home:", shown)

            ' With two contacts selected, both buttons turn disabled and no number is listed at
            ' all.
            shown = outlook.Run("select 1 2", "show")
            Assert.Contains("1. Click-to-Call (disabled)", shown)
            Assert.Contains("2. Virtual Office Click-to-Call (disabled)", shown)
            Assert.DoesNotContain("555-0", shown)

            ' The Inbox item made by "add Hello" is not a contact, so only the disabled button is
            ' shown and no third numbered entry appears.
            shown = outlook.Run("folder Inbox", "add Hello", "select 1", "show")
            Assert.Contains("1. Click-to-Call (disabled)", shown)
            Assert.DoesNotContain("3.", shown)

            ' This contact goes straight into Folders(2) without the "add" command; selecting
            ' Outbox's first item must still give only the disabled button and no numbers.
            outlook.Host.Outlook.Folders(2).Contents.Add(New OutlookHost.Contact With {.FullName = "Ann Lee", .BusinessTelephoneNumber = "555-0100"})
            shown = outlook.Run("folder Outbox", "select 1", "show")
            Assert.Contains("1. Click-to-Call (disabled)", shown)
            Assert.DoesNotContain("3.", shown)
        End Using
    End Sub

    <Fact>
    Public Sub Job04_DefaultCallDialsBusinessElseHomeOfTheFirstSelectedContact()
        Using outlook As New Harness
            outlook.Run("add Ann Lee; Business=555-0100; Home=555-0101", "add Bob Roe; Home=555-0200; Mobile=555-0201")
            ' "click 1" presses the first numbered entry, Click-to-Call. Ann has Business
            ' 555-0100, so that is dialled. Bob has no Business, so his Home 555-0200 is dialled
            ' and his Mobile is ignored. 5551234 is the caller's own phone from the settings.
            outlook.Run("select 1", "show", "click 1")
            outlook.Run("select 2", "show", "click 1")
            Assert.Equal({"Call from 5551234 to 555-0100", "Call from 5551234 to 555-0200"}, outlook.ProviderLines())
        End Using
    End Sub

    <Fact>
    Public Sub Job05_PopupAndContextItemsDialTheirOwnNumber()
        Using outlook As New Harness
            outlook.Run("add Ann Lee; Business=555-0100; Mobile=555-0101; Other=555-0102")
            Dim shown = outlook.Run("select 1", "show")
            ' Number finds the menu number of the entry with the given text, optionally looking
            ' only after a section heading. The call must go to exactly the number that entry
            ' shows.
            outlook.Run("click " & outlook.Number(shown, "Mobile:  555-0101"))
            outlook.Run("click " & outlook.Number(shown, "Other:  555-0102", "Context menu"))
            ' The full log text is compared, not ProviderLines, so a third call or any extra
            ' upload line would also fail the test.
            Assert.Equal("Call from 5551234 to 555-0101" & Environment.NewLine & "Call from 5551234 to 555-0102" & Environment.NewLine, outlook.ProviderLog.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub Job06_InspectorUiFollowsTheOpenItem()
        Using outlook As New Harness
            ' The Inbox gets a mail item and the Explorer returns to Contacts before Ann is
            ' opened, so "open 1" opens her contact.
            outlook.Run("add Ann Lee; Mobile=555-0101", "folder Inbox", "add Hello", "folder Contacts")
            Dim shown = outlook.Run("open 1", "show")
            ' Only the text after the "Inspector command bar" heading is checked, so the Explorer
            ' menus in the same output cannot satisfy the asserts.
            Dim inspector = shown.Substring(shown.IndexOf("Inspector command bar"))
            Assert.Contains("Click-to-Call (disabled)", inspector)
            Assert.Equal(2, Harness.Occurrences(inspector, "Mobile:  555-0101"))
            Assert.Contains("Ribbon tab Contact", inspector)
            ' Ann has neither Business nor Home, so the ribbon's default call button is disabled
            ' even though her Mobile is offered.
            Assert.Contains("Call Default Business or Home Phone Number (disabled)", inspector)

            outlook.Run("folder Inbox")
            ' After switching folders, "open 1" opens the mail item, so no contact number may
            ' appear in the Inspector.
            shown = outlook.Run("open 1", "show")
            inspector = shown.Substring(shown.IndexOf("Inspector command bar"))
            Assert.DoesNotContain("555-0101", inspector)
            Assert.Contains("Virtual Office Click-to-Call (disabled)", inspector)
            ' The search starts at "Ribbon tab" so that the ribbon's own disabled button is
            ' checked, not the command bar's.
            Assert.Contains("Click-to-Call (disabled)", inspector.Substring(inspector.IndexOf("Ribbon tab")))
        End Using
    End Sub

    <Fact>
    Public Sub Job07_CallFromTheOpenContact()
        Using outlook As New Harness
            ' Home2 is shown as "Home 2:" in the menus, as the click below depends on.
            outlook.Run("add Ann Lee; Business=555-0100; Home2=555-0102; Car=555-0103", "add Bob Roe; Home=555-0200")
            Dim shown = outlook.Run("open 1", "show")
            outlook.Run("click " & outlook.Number(shown, "Click-to-Call", "Inspector command bar"))
            outlook.Run("click " & outlook.Number(shown, "Home 2:  555-0102", "Inspector command bar"))
            outlook.Run("click " & outlook.Number(shown, "Car:  555-0103", "Ribbon tab"))
            ' "select 2" moves the Explorer selection to Bob, but "open 1" opens Ann again. The
            ' default call then dials her Business 555-0100, so the Inspector buttons follow the
            ' open item, not the selection.
            shown = outlook.Run("select 2", "open 1", "show")
            outlook.Run("click " & outlook.Number(shown, "Call Default Business or Home Phone Number"))
            Assert.Equal({"Call from 5551234 to 555-0100", "Call from 5551234 to 555-0102", "Call from 5551234 to 555-0103", "Call from 5551234 to 555-0100"},
                         outlook.ProviderLines())
        End Using
    End Sub

    <Fact>
    Public Sub Job08_CallNeedsSettingsAndShowsTheServiceAnswer()
        ' Without a phone setting the call is refused with a message and the provider log stays
        ' empty.
        Using outlook As New Harness(phone:=Nothing)
            outlook.Run("add Ann Lee; Business=555-0100", "select 1", "show", "click 1")
            Assert.Equal({"Please configure phone and password under 'Tools > Options > Virtual Office'"}, outlook.Messages)
            Assert.Equal("", outlook.ProviderLog.ToString())
        End Using
        ' Pin "8" does not match the account, and the service's answer is shown verbatim after
        ' "Response: ".
        Using outlook As New Harness(pin:="8")
            outlook.Run("add Ann Lee; Business=555-0100", "select 1", "show", "click 1")
            Assert.Equal({"Response: ERROR wrong password"}, outlook.Messages)
        End Using
        ' With the service down, the failure message starts with the dialled number in quotes.
        Using outlook As New Harness(serviceUp:=False)
            outlook.Run("add Ann Lee; Business=555-0100", "select 1", "show", "click 1")
            Assert.StartsWith("Error calling '555-0100' : ", outlook.Messages.Single())
        End Using
        ' A pin holding & and +, and a number holding + and spaces, must reach the provider
        ' intact: the call is accepted and the number is logged exactly as typed.
        Using outlook As New Harness(pin:="p&ss+9", accountPin:="p&ss+9")
            outlook.Run("add Ann Lee; Business=+1 555 0100", "select 1", "show", "click 1")
            Assert.Equal({"Call from 5551234 to +1 555 0100"}, outlook.ProviderLines())
        End Using
    End Sub

    <Fact>
    Public Sub Job09_OptionsPageLoadsEditsAndApplies()
        ' Each action queued in OptionsSteps runs against the form that "options" opens. This one
        ' records the loaded values, applies with no change and records the stored settings, edits
        ' the phone, applies again, then blanks the phone, ticks upload and presses OK.
        Using outlook As New Harness(phone:="5551234", pin:="9", contactUpload:=0)
            Dim loaded As New List(Of String)
            outlook.OptionsSteps.Enqueue(Sub(f)
                                             loaded.Add(Harness.Find(f, "PhoneTextBox").Text)
                                             loaded.Add(Harness.Find(f, "PassTextBox").Text)
                                             loaded.Add(CType(Harness.Find(f, "ContactsSyncCheckBox"), CheckBox).Checked.ToString())
                                             Harness.Press(f, "Apply")
                                             loaded.Add(AllSettings())
                                             Harness.Find(f, "PhoneTextBox").Text = " 5559876 "
                                             ' Editing the phone text must enable Apply; the
                                             ' "True" at the end of the expected list checks this.
                                             loaded.Add(Harness.AllControlsOf(f).OfType(Of Button)().Single(Function(b) b.Text = "Apply").Enabled.ToString())
                                             Harness.Press(f, "Apply")
                                             ' A blank phone with upload ticked makes OK save the
                                             ' blank phone but refuse the upload, with a message.
                                             ' That is why ContactUpload stays 0 and "a=" is empty
                                             ' in the final settings.
                                             Harness.Find(f, "PhoneTextBox").Text = ""
                                             CType(Harness.Find(f, "ContactsSyncCheckBox"), CheckBox).Checked = True
                                             Harness.Press(f, "OK")
                                         End Sub)
            outlook.Run("options")
            Assert.Equal({"5551234", "9", "False", "a=5551234 z=9 ContactUpload=0", "True"}, loaded)
            Assert.Equal("a= z=9 ContactUpload=0", AllSettings())
            Assert.Equal({"Please set a valid phone number and password before enabling Contact Uploads"}, outlook.Messages)
        End Using
    End Sub

    Private Shared Function AllSettings() As String
        ' The three stored values are joined into one string. A value that is absent prints as
        ' nothing after its "=", because & treats Nothing as an empty string.
        Return "a=" & CStr(Harness.Setting("a")) & " z=" & CStr(Harness.Setting("z")) & " ContactUpload=" & CStr(Harness.Setting("ContactUpload"))
    End Function

    <Fact>
    Public Sub Job10_FirstFullUploadSendsEveryNumberAndSetsTheFlags()
        Using outlook As New Harness(phone:=Nothing, pin:=Nothing)
            ' Ann gives two numbers (Business, HomeFax) and Bob one (Mobile): the three the first
            ' upload must send.
            outlook.Run("add Ann Lee; Business=555-0100; HomeFax=555-0109", "add Bob Roe; Mobile=555-0201")
            outlook.OptionsSteps.Enqueue(TurnUploadOn("5551234", "9"))
            outlook.Run("options")
            Assert.Equal({"Virtual Office Addin will now perform an initial upload of your existing contacts.", "Contact upload successfully completed."}, outlook.Messages)
            ' The first full upload replaces the provider's address book, then sets
            ' FirstContactUploadCompleted to 1 and FullContactReloadNeeded to 0.
            Assert.Equal({"Upload of 3 number(s), address book replaced; address book:", "555-0100|Ann Lee", "555-0109|Ann Lee", "555-0201|Bob Roe"},
                         outlook.ProviderLines())
            Assert.Equal(1, Harness.Setting("FirstContactUploadCompleted"))
            Assert.Equal(0, Harness.Setting("FullContactReloadNeeded"))
        End Using
        Using outlook As New Harness(phone:=Nothing, pin:=Nothing)
            outlook.Run("add Ann Lee; Business=555-0100")
            ' Answers supplies the reply to the next dialog. Cancelling the initial-upload notice
            ' sends nothing and leaves FullContactReloadNeeded at 0.
            outlook.Answers.Enqueue(DialogResult.Cancel)
            outlook.OptionsSteps.Enqueue(TurnUploadOn("5551234", "9"))
            outlook.Run("options")
            Assert.Equal(0, Harness.Setting("FullContactReloadNeeded"))
            Assert.Equal("", outlook.ProviderLog.ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Builds an options step that fills in phone and pin, ticks upload and confirms with OK.
    ''' RuleTests uses it too.
    ''' </summary>
    Friend Shared Function TurnUploadOn(ByVal phone As String, ByVal pin As String) As Action(Of Form)
        Return Sub(f)
                   Harness.Find(f, "PhoneTextBox").Text = phone
                   Harness.Find(f, "PassTextBox").Text = pin
                   CType(Harness.Find(f, "ContactsSyncCheckBox"), CheckBox).Checked = True
                   Harness.Press(f, "OK")
               End Sub
    End Function

    <Fact>
    Public Sub Job11_AnAddedOrChangedContactIsUploadedWhileUploadIsOn()
        Using outlook As New Harness(contactUpload:=1)
            ' The edit uploads Ann again with both numbers. "555-0100|Ann Lee" therefore appears
            ' twice in the log, and the second upload counts 2 numbers.
            outlook.Run("add Ann Lee; Business=555-0100", "edit 1; Mobile=555-0199")
            Assert.Equal(2, Harness.Occurrences(outlook.ProviderLog.ToString(), "555-0100|Ann Lee"))
            Assert.Contains("Upload of 2 number(s); address book:", outlook.ProviderLog.ToString())
        End Using
        ' The same & and + pin is used to check that a contact upload, like a call, is accepted.
        Using outlook As New Harness(pin:="p&ss+9", accountPin:="p&ss+9", contactUpload:=1)
            outlook.Run("add Ann Lee; Business=555-0100")
            Assert.StartsWith("Upload of 1 number(s); address book:", outlook.ProviderLog.ToString())
        End Using
        ' With upload off, neither adding nor editing contacts reaches the provider.
        Using outlook As New Harness(contactUpload:=0)
            outlook.Run("add Ann Lee; Business=555-0100", "edit 1; Mobile=555-0199")
            Assert.Equal("", outlook.ProviderLog.ToString())
        End Using
    End Sub
End Class
