Public Class JobTests
    Implements IDisposable

    Public Sub New()
        Dim settings = LookupHamQTHxml.My.MySettings.Default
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
        Wait(Function() Main.Label4.Text = "Setup Username/Password" And Shown(Of frmSetup)() IsNot Nothing)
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
            If password = "wrong" Then Wait(Function() Main.Label4.Text = " Username/password incorrect")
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
        Wait(Function() Main.Label4.Text = "K1ABC found")
        Dim lookup = [On](Function() Shown(Of frmLookup)())
        Assert.Equal({"K1ABC", "John", "Newington", "CT", "Hartford", "United States", "FN31pr", "NA-001", "W1XYZ", "k1abc@example.org", "http://example.org/k1abc"},
                     [On](Function() {lookup.Label1, lookup.Label4, lookup.Label5, lookup.Label6, lookup.Label7, lookup.Label8, lookup.Label9, lookup.Label10, lookup.Label11, lookup.LinkLabel1, lookup.LinkLabel2}.Select(Function(l) l.Text).ToArray()))
        Assert.Equal({Color.LightGreen, Color.LightGreen, Color.Maroon}, [On](Function() {lookup.Label13.BackColor, lookup.Label14.BackColor, lookup.Label15.BackColor}))
    End Sub
End Class
