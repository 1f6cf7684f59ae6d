Public Class JobTests
    Implements IDisposable

    Public Sub New()
        Dim settings = LookupHamQTHxml.My.MySettings.Default
        ' Reset puts every setting back to its default first, so passwords and menu choices that
        ' an earlier test saved do not carry into this one.
        settings.Reset()
        settings.UserName = "n0call"
        settings.PassWord = "secret"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

    <Fact>
    Public Sub StartWithoutCredentialsAsksForThemAndDoesNotLogIn()
        LookupHamQTHxml.My.MySettings.Default.PassWord = ""
        Start()
        Wait(Function() Status() = "Setup Username/Password" And Shown(Of frmSetup)() IsNot Nothing)
        ' The pause leaves time for a login that must not happen; Label7 still showing its own
        ' name means no session id was written to it.
        Threading.Thread.Sleep(500)
        Assert.Equal("Label7", [On](Function() Main.Label7.Text))
    End Sub

    <Fact>
    Public Sub SetupLogsInAndAWrongPasswordAsksAgain()
        LookupHamQTHxml.My.MySettings.Default.PassWord = ""
        Start()
        For Each password In {"wrong", "secret"}
            Wait(Function() Shown(Of frmSetup)() IsNot Nothing)
            Act(Sub()
                    Dim setup = Shown(Of frmSetup)()
                    setup.TextBox2.Text = password
                    setup.Button1.PerformClick()
                End Sub)
            ' A refused login sets the status with a leading space, and frmSetup is shown again
            ' for the next password.
            If password = "wrong" Then Wait(Function() Status() = " Username/password incorrect")
        Next
        LoggedIn()
        Assert.Equal(32, [On](Function() Main.Label7.Text.Length))
        Assert.Equal("secret", LookupHamQTHxml.My.MySettings.Default.PassWord)
    End Sub

    <Fact>
    Public Sub CallsignFromLogger32IsLookedUpAndShown()
        Start()
        LoggedIn()
        FromLogger32("<CALL:5>K1ABC", 109)
        Wait(Function() Status() = "K1ABC found")
        Dim lookup = [On](Function() Shown(Of frmLookup)())
        Assert.Equal({"K1ABC", "John", "Newington", "CT", "Hartford", "United States", "FN31pr", "NA-001", "W1XYZ", "k1abc@example.org", "http://example.org/k1abc"},
                     [On](Function() {lookup.Label1, lookup.Label4, lookup.Label5, lookup.Label6, lookup.Label7, lookup.Label8, lookup.Label9, lookup.Label10, lookup.Label11, lookup.LinkLabel1, lookup.LinkLabel2}.Select(Function(l) l.Text).ToArray()))
        Assert.Equal({Color.LightGreen, Color.LightGreen, Color.Maroon}, [On](Function() {lookup.Label13.BackColor, lookup.Label14.BackColor, lookup.Label15.BackColor}))
    End Sub

    <Fact>
    Public Sub ConnectsToLogger32AfterRefusalsOrWhenItOpensLater()
        Start()
        LoggedIn()
        Assert.Equal(Logger32(Function(l) l.Incoming.Handle), Logger32TextBoxhWnd)
        Assert.Contains("Logger32 1 wParam 3 lParam " & [On](Function() Main.Handle).ToString(), Logger32Log())
        Assert.Equal(Color.LightGreen, [On](Function() Main.Label2.BackColor))
        [Stop]()
        ' With two refusals queued, the program is expected to settle on the registered name
        ' "Logger32 3" instead of "Logger32 1".
        Logger32Stub.Logger32.Rejects = 2
        Start()
        LoggedIn()
        Assert.Equal("Logger32 3", tBuffer)
        [Stop]()
        ' Closed on its own thread, so the next Start finds no Logger32 window.
        Dim window = Shown(Of Logger32Stub.Logger32)()
        window.Invoke(New Action(AddressOf window.Close))
        Start()
        ' Without the window, Connected must stay False; Open(0) returns only once the window is
        ' shown, and LoggedIn then needs the program to connect to it.
        Threading.Thread.Sleep(1000)
        Assert.False(Connected)
        Logger32Stub.Logger32.Open(0)
        LoggedIn()
    End Sub

    <Fact>
    Public Sub StateAndCountyFollowEachCountrysRule()
        Start()
        LoggedIn()
        For Each station In {"KL7XYZ AK -", "VE3XYZ ON -", "UA3ABC MA 23", "UA9XYZ NS 15", "DL1ABC D 12", "DK2XYZ G 02", "JA1ABC 10 01", "JA2XYZ 20 010", "JA3DEF 25 0101", "G4XYZ - -"}
            ' A dash stands for an empty value: "G4XYZ - -" becomes {"G4XYZ", "", ""} and "KL7XYZ
            ' AK -" becomes {"KL7XYZ", "AK", ""}.
            Dim expected = station.Replace("-", "").Split(" "c)
            FromLogger32("<CALL:" & expected(0).Length & ">" & expected(0), 109)
            Wait(Function() Status() = expected(0) & " found")
            Assert.Equal(expected, [On](Function() {strCallsign, strState, strCounty}))
        Next
        Assert.Equal({"Alan", "G4XYZ"}, [On](Function() {Shown(Of frmLookup).Label4.Text, Shown(Of frmLookup).Label1.Text}))
    End Sub

    <Fact>
    Public Sub UnknownCallIsNotFoundAndAnExpiredSessionLogsInAgain()
        Start()
        LoggedIn()
        FromLogger32("<CALL:5>K9ZZZ", 109)
        Wait(Function() Status() = "K9ZZZ not found")
        Dim session = [On](Function() Main.Label7.Text)
        ' The new listener keeps the port but has no sessions, so the old id draws the
        ' expired-session error and the program must log in again with a new id.
        Service.Close()
        StartService()
        FromLogger32("<CALL:5>K1ABC", 109)
        Wait(Function() Status() = "K1ABC found")
        Assert.NotEqual(session, [On](Function() Main.Label7.Text))
    End Sub

    <Fact>
    Public Sub QsoUpdateSearchesAtOnceMarksTheUpdateAndTransfersNothing()
        LookupHamQTHxml.My.MySettings.Default.AutoTransfer = True
        Start()
        LoggedIn()
        Dim before = Logger32(Function(l) l.Incoming.Text)
        ' No wParam is posted: the update text alone starts the search, and even with AutoTransfer
        ' on, the Incoming text must stay unchanged.
        FromLogger32("<APP_QSO_UPDATE:5>K1ABC")
        Wait(Function() Status() = "K1ABC found")
        Assert.Equal({Color.LightGreen, Color.FromArgb(192, 192, 255)}, [On](Function() {Shown(Of frmLookup).Label2.BackColor, Shown(Of frmLookup).Label1.BackColor}))
        Assert.Equal(before, Logger32(Function(l) l.Incoming.Text))
    End Sub

    <Fact>
    Public Sub EndOfRecordClearsTheLookupAndClosesItUnlessAlwaysShown()
        Start()
        LoggedIn()
        For Each alwaysShow In {False, True}
            ' Run once with the menu item off, then on; only with it on must the lookup form stay
            ' open, emptied.
            Act(Sub() Main.AlwaysShowLookupWindowToolStripMenuItem.Checked = alwaysShow)
            FromLogger32("<CALL:5>K1ABC", 109)
            Wait(Function() Status() = "K1ABC found")
            FromLogger32("<EOR>")
            Wait(Function() Status() = "waiting for lookup")
            Assert.Equal(alwaysShow, [On](Function() Shown(Of frmLookup)() IsNot Nothing))
            Assert.Equal("", strFname & strQTH & strCountry)
            If alwaysShow Then Assert.Equal("", [On](Function() Shown(Of frmLookup).Label1.Text))
        Next
    End Sub

    <Fact>
    Public Sub AutoTransferSendsTheTickedFieldsAsAdif()
        Dim settings = LookupHamQTHxml.My.MySettings.Default
        settings.AutoTransfer = True
        settings.StateChecked = False
        settings.CountyChecked = False
        settings.IOTAChecked = False
        settings.InfoChecked = False
        Start()
        LoggedIn()
        FromLogger32("<CALL:5>K1ABC", 109)
        Wait(Function() Status() = "K1ABC found")
        ' With State, County, IOTA and Info unticked, only name, QTH and grid are sent, each tag
        ' holding a space and the value's length, as in <NAME: 4>John.
        Assert.Equal("<NAME: 4>John<QTH: 9>Newington<GRIDSQUARE: 6>FN31pr", Logger32(Function(l) l.Incoming.Text))
    End Sub

    <Fact>
    Public Sub SendAndMessageButtonsReachLogger32()
        Start()
        LoggedIn()
        Act(Sub()
                Main.sndText.Text = "hello"
                For Each button In {Main.Command1, Main.Command2, Main.Command5, Main.Command3, Main.Command4}
                    button.PerformClick()
                Next
            End Sub)
        ' The five clicks must yield these six posts in this order; the first is matched without
        ' its "Logger32 1" prefix.
        Wait(Function() Logger32Log().EndsWith("wParam 25 lParam 1" & vbLf & "Logger32 1 wParam 26 lParam 1" & vbLf & "Logger32 1 wParam 25 lParam 0" & vbLf & "Logger32 1 wParam 26 lParam 0" & vbLf & "Logger32 1 wParam 12 lParam 0" & vbLf & "Logger32 1 wParam 11 lParam 0"))
        Assert.Equal("hello", Logger32(Function(l) l.Incoming.Text))
    End Sub

    <Fact>
    Public Sub MenuSettingsAreKeptOverARestartAndClosingTellsLogger32()
        LookupHamQTHxml.My.MySettings.Default.ShowAll = True
        Start()
        LoggedIn()
        Act(Sub()
                ' Each click flips one item: ToolStripMenuItem1 starts True from ShowAll and ends
                ' False, and the others start False after Reset and end True.
                For Each item In {Main.AlwaysShowLookupWindowToolStripMenuItem, Main.AutoTransferToolStripMenuItem, Main.ToolStripMenuItem1, Main.OverWriteOnLogbookUpdateToolStripMenuItem}
                    item.PerformClick()
                Next
            End Sub)
        ' BeginInvoke, because the font dialog is modal and an Invoke would not return until it
        ' closed.
        Main.BeginInvoke(New Action(AddressOf Main.ToolStripMenuItem2.PerformClick))
        Dim dialog As Form = Nothing
        Wait(Function()
                 dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible And f.Text = "Font")
                 Return dialog IsNot Nothing
             End Function)
        dialog.Invoke(New Action(Sub()
                                     For Each list In dialog.Controls.OfType(Of ListBox)
                                         ' Picks 12 in every list that offers it, then confirms
                                         ' with OK.
                                         If list.FindStringExact("12") >= 0 Then list.SelectedIndex = list.FindStringExact("12")
                                     Next
                                     dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                 End Sub))
        [Stop]()
        ' Closing the program is expected to post wParam 4 to Logger32.
        Wait(Function() Logger32Log().EndsWith("wParam 4 lParam 0"))
        Start()
        LoggedIn()
        Assert.Equal({True, True, False, True, True}, [On](Function() {Main.AlwaysShowLookupWindowToolStripMenuItem.Checked, Main.AutoTransferToolStripMenuItem.Checked, Main.ToolStripMenuItem1.Checked, Main.OverWriteOnLogbookUpdateToolStripMenuItem.Checked, Shown(Of frmLookup)() IsNot Nothing}))
        ' With Show all fields now off, frmLookup_Load sets 170 rather than 274.
        Assert.Equal(170, [On](Function() Shown(Of frmLookup).Height))
        Assert.Equal(12, [On](Function() Shown(Of frmLookup).Label8.Font.Size))
    End Sub
End Class
