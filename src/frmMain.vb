' Bridges the Logger32 logging program and the HamQTH XML lookup service. It connects to Logger32
' through a registered window message, receives ADIF text that Logger32 writes into RichTextBox1,
' and looks the callsign up through WebBrowser1. Logging in stores a session id in idString, which
' every Search sends along with the callsign. DocumentCompleted copies the reply into TextBox1,
' where ReadData and StateCNTYCheck cut fields out by tag position into the shared str variables
' and the labels of frmLookup. CreateADIF and TransferAll rebuild the chosen fields as ADIF and
' send them back to the Logger32 text box, and allClear runs before every search so no field from
' the previous callsign is carried over.
Imports LookupHamQTHxml.Module1

Public Class frmMain

    ''' <summary>
    ''' Handles only the registered message L32Msg and dispatches on WParam; every message, handled
    ''' or not, still goes on to the base WndProc so the form keeps working normally.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = L32Msg Then
            Select Case m.WParam
                Case 0 ' Logger32 reply
                    Label2.Text &= vbCrLf & "Logger32 replied with " & m.LParam.ToString()

                    ' A zero LParam rejects the current registered message name. The timer
                    ' restarts at the short rejectRetry interval, and because that differs from
                    ' isLogger32There, Timer_Tick moves on to the next name in the Logger32 1 to 5
                    ' chain instead of looking for the window again.
                    If m.LParam = 0 Then
                        Connected = False
                        Timer.Interval = rejectRetry
                        Timer.Enabled = True

                    Else
                        ' On acceptance the handshake tells Logger32 where to write (RichTextBox1,
                        ' whose TextChanged handler parses what arrives) and where to post
                        ' messages, and that ADIF is understood.
                        Connected = True
                        Label2.BackColor = Color.LightGreen

                        PostMessage(Logger32Window, L32Msg, 2, RichTextBox1.Handle)  ' Send Logger32 my TextBox handle (RichTextBox1)

                        PostMessage(Logger32Window, L32Msg, 3, Me.Handle)       ' Send Logger32 my MAIN window handle 
                        PostMessage(Logger32Window, L32Msg, 29, 0)               ' Tell Logger32 I can handle ADIF

                        ' Timer2 fires once and runs Search for any callsign that arrived before
                        ' the connection was ready.
                        Timer2.Enabled = True              'delay for startup time 

                    End If

                Case 1 ' Don't need this message

                Case 3 ' Logger32 sent the Handle of it's incoming messages TextBox
                    ' Command1_Click and TransferAll send nothing until this handle is non-zero.
                    Logger32TextBoxhWnd = m.LParam           ' This is the window to send messages to Logger32 TextBox window

                Case 99 ' Logger32 reports radio selection
                    RadioInUse = "Using Radio " & m.LParam.ToString()
                Case 100 ' Use Logger32 radio
                Case 101 ' Release L32 control
                Case 105
                    Label3.Text = "Received message 105"
                Case 109
                    ' Message 109 forces a fresh, non-update lookup of the last parsed callsign,
                    ' so ReadData leaves the callsign label without the purple update colour.
                    flagUpdate = False
                    Search()
            End Select
        End If
        MyBase.WndProc(m)
    End Sub


    ''' <summary>
    ''' Sends the text typed in sndText straight to the Logger32 text box, skipping empty text or an
    ''' unknown handle, then hands focus back to the Logger32 window whether or not anything was
    ''' sent.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim msgTexter As String = sndText.Text
        If Len(msgTexter) > 0 And Logger32TextBoxhWnd <> 0 Then
            ' See SendMessageString example at  http://www.activevb.de/tutorials/tut_messages/tut_messages.html
            SendMessage(Logger32TextBoxhWnd, 12, 0, msgTexter)  ' Send a copyDataStruct to that TextBox 
        End If
        AppActivate("Logger32")  'Jump back to where we were
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Paired with Command5, which posts the same two codes with 0 to switch them off again.
        PostMessage(Logger32Window, L32Msg, 25, 1)         ' Send Message 25 ON
        PostMessage(Logger32Window, L32Msg, 26, 1)         ' Send Message 26 ON
        AppActivate("Logger32")  'Jump back to where we were
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        PostMessage(Logger32Window, L32Msg, 12, 0)      ' Ask Logger32 to give us Radio control
        AppActivate("Logger32")  'Jump back to where we were
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        PostMessage(Logger32Window, L32Msg, 11, 0)       ' Release control
        AppActivate("Logger32")  'Jump back to where we were
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        PostMessage(Logger32Window, L32Msg, 25, 0)         ' Receive Message 25 OFF
        PostMessage(Logger32Window, L32Msg, 26, 0)         ' Receive Message 26 OFF

        AppActivate("Logger32")  'Jump back to where we were
    End Sub

    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' The main window handle becomes the LParam of every connect attempt posted from
        ' Timer_Tick.
        PostMessageLParam = Me.Handle
        Timer.Enabled = False
        ' Timer_Tick tells its two phases apart by the interval itself: 5000 ms means keep looking
        ' for the Logger32 window, and 200 ms means retry with the next message name, so these two
        ' values must differ.
        rejectRetry = 200
        isLogger32There = 5000

        connectToLogger32()

        ' Credentials come from the setup form's text boxes. If either is empty, the setup form is
        ' shown and neither the saved menu states nor the login are applied.
        userName = frmSetup.TextBox1.Text
        passWord = frmSetup.TextBox2.Text

        If userName = "" Or passWord = "" Then
            Label4.Text = "Setup Username/Password"
            frmSetup.Show()
        Else
            ' The menu checks restored here are written back to the settings in
            ' frmMain_FormClosed.
            OverWriteOnLogbookUpdateToolStripMenuItem.Checked = My.Settings.OverWrite
            AlwaysShowLookupWindowToolStripMenuItem.Checked = My.Settings.AlwaysShowLookupWindow
            If AlwaysShowLookupWindowToolStripMenuItem.Checked Then
                frmLookup.Show()
            End If
            AutoTransferToolStripMenuItem.Checked = My.Settings.AutoTransfer
            ToolStripMenuItem1.Checked = My.Settings.ShowAll
            ' Each saved field choice colours its caption on frmLookup, blue when chosen and dim
            ' grey when not.
            If My.Settings.NameChecked Then
                frmLookup.Label20.ForeColor = Color.Blue
            Else
                frmLookup.Label20.ForeColor = Color.DimGray
            End If
            If My.Settings.QTHChecked Then
                frmLookup.Label21.ForeColor = Color.Blue
            Else
                frmLookup.Label21.ForeColor = Color.DimGray
            End If
            If My.Settings.StateChecked Then
                frmLookup.Label22.ForeColor = Color.Blue
            Else
                frmLookup.Label22.ForeColor = Color.DimGray
            End If
            If My.Settings.CountyChecked Then
                frmLookup.Label24.ForeColor = Color.Blue
            Else
                frmLookup.Label24.ForeColor = Color.DimGray
            End If
            If My.Settings.IOTAChecked Then
                frmLookup.Label26.ForeColor = Color.Blue
            Else
                frmLookup.Label26.ForeColor = Color.DimGray
            End If
            If My.Settings.GridChecked Then
                frmLookup.Label27.ForeColor = Color.Blue
            Else
                frmLookup.Label27.ForeColor = Color.DimGray
            End If
            If My.Settings.InfoChecked Then
                frmLookup.Label33.ForeColor = Color.Blue
            Else
                frmLookup.Label33.ForeColor = Color.DimGray
            End If
            ' The first navigation is a login, whose reply DocumentCompleted reads for a session
            ' id.
            flagUpdate = False
            LogIn()

        End If
    End Sub

    Public Sub LogIn()

        ' The reply arrives in WebBrowser1_DocumentCompleted. A good login has no callsign tag, so
        ' it lands in the branch that stores session_id in idString.
        WebBrowser1.Navigate(My.Settings.HamQTHUrl & "?u=" & userName & "&p=" & passWord)
    End Sub

    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        ' SendMessage waits for Logger32 to handle disconnect code 4 before closing continues, and
        ' the code is sent only if the handshake succeeded.
        If Connected Then SendMessage(Logger32Window, L32Msg, 4, 0)
        ' Only the menu states are saved here; the lookup font is saved as soon as it is chosen.
        My.Settings.AlwaysShowLookupWindow = AlwaysShowLookupWindowToolStripMenuItem.Checked
        My.Settings.AutoTransfer = AutoTransferToolStripMenuItem.Checked
        My.Settings.ShowAll = ToolStripMenuItem1.Checked
        My.Settings.OverWrite = OverWriteOnLogbookUpdateToolStripMenuItem.Checked

        frmSetup.Close()
        frmLookup.Close()
        frmSetupField.Close()
    End Sub

    Private Sub TextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.TextChanged
        ' Keeps the caret at the end so new text stays visible; empty text is left alone.
        If TextBox.Text = "" Then Exit Sub
        TextBox.SelectionStart = Len(TextBox.Text)
    End Sub

    ''' <summary>
    ''' Runs in two phases chosen by Timer.Interval. At isLogger32There it polls for a window titled
    ''' Logger32, leaving the timer running until one is found, then registers Logger32 1 and posts
    ''' connect code 1. At any other interval a rejection in WndProc has restarted it, so it steps
    ''' L32Msg to the next registered name and posts again. Each pass ends with the timer off, so
    ''' only another rejection restarts it.
    ''' </summary>
    Private Sub Timer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer.Tick
        If Timer.Interval = isLogger32There Then
            Logger32Window = FindWindow(vbNullString, "Logger32")
            If Logger32Window = 0 Then Exit Sub
            Timer.Enabled = False
            L32Msg = RegisterWindowMessage("Logger32 1") 'used to tell Logger32 that we want to connect
            tBuffer = "Logger32 1"
            PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam) ' Try to connect to Logger32
            Exit Sub
        End If

        ' RegisterWindowMessage returns the same id for the same name, so each Case recognises
        ' which name was tried last. After Logger32 5 is rejected, the chain stops with a message
        ' box.
        Select Case L32Msg
            Case RegisterWindowMessage("Logger32 1")
                tBuffer = "Logger32 2"
                L32Msg = RegisterWindowMessage("Logger32 2")
                PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam)  ' Try to connect to Logger32

            Case RegisterWindowMessage("Logger32 2")
                tBuffer = "Logger32 3"
                L32Msg = RegisterWindowMessage("Logger32 3")
                PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam)  ' Try to connect to Logger32

            Case RegisterWindowMessage("Logger32 3")
                tBuffer = "Logger32 4"
                L32Msg = RegisterWindowMessage("Logger32 4")
                PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam)  ' Try to connect to Logger32

            Case RegisterWindowMessage("Logger32 4")
                tBuffer = "Logger32 5"
                L32Msg = RegisterWindowMessage("Logger32 5")
                PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam) ' Try to connect to Logger32

            Case RegisterWindowMessage("Logger32 5")
                ' Register window failed too often
                Timer.Enabled = False
                MsgBox("Unable to connect to Logger32.  I tried 5 different registered messages and all were rejected", , "Too busy")
        End Select
        Timer.Enabled = False
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If RichTextBox1.Text = "" Then Exit Sub
        RichTextBox1.SelectionStart = Len(RichTextBox1.Text)
        ' posCallUpdate still holds the value from the previous message here, so an EOR that
        ' follows a QSO update does not wipe the update's results. It is reset to 0 a few lines
        ' below, because EOR contains no update tag.
        If RichTextBox1.Text = "<EOR>" Then
            If posCallUpdate <> 0 Then Exit Sub

            Label4.Text = "waiting for lookup"
            allClear()
            If Not AlwaysShowLookupWindowToolStripMenuItem.Checked Then frmLookup.Close()
        End If
        If InStr(RichTextBox1.Text, "<APP_RADIO_MODE:") <> 0 Then Exit Sub
        ' If the text holds both tags, the CALL branch wins because of the ElseIf.
        posCall = InStr(RichTextBox1.Text, "<CALL:")
        posCallUpdate = InStr(RichTextBox1.Text, "<APP_QSO_UPDATE:")
        If posCall Then
            ' The ADIF length has one or two digits. In '<CALL:5>AB1CD' the character at 8 is '>',
            ' so the length is the digit at 7 and the call starts at 9. In '<CALL:10>' the length
            ' is characters 7-8 and the call starts at 10. A CALL message only stores strCall; the
            ' lookup is started by message 109 or by a timer.
            If Mid(RichTextBox1.Text, 1, 6) = "<CALL:" Then
                If Mid(RichTextBox1.Text, 8, 1) = ">" Then
                    lenCall = Val(Mid(RichTextBox1.Text, 7, 1))
                    posCall = 9
                    strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                Else
                    lenCall = Val(Mid(RichTextBox1.Text, 7, 2))
                    posCall = 10
                    strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                End If
            End If
        ElseIf posCallUpdate <> 0 Then
            ' The same one-or-two-digit rule applies with the 16-character tag:
            ' '<APP_QSO_UPDATE:5>AB1CD' gives length 5 from position 17 and the call from 19. An
            ' update is looked up at once with flagUpdate set, which ReadData shows as a purple
            ' callsign. DocumentCompleted uses the non-zero posCallUpdate to skip the automatic
            ' transfer.
            If Mid(RichTextBox1.Text, 1, 16) = "<APP_QSO_UPDATE:" Then
                If Mid(RichTextBox1.Text, 18, 1) = ">" Then
                    lenCall = Val(Mid(RichTextBox1.Text, 17, 1))
                    posCall = 19
                    strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                Else
                    lenCall = Val(Mid(RichTextBox1.Text, 17, 2))
                    posCall = 20
                    strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                End If
                flagUpdate = True
                Search()
                ' After Search, whose allClear turns the update mark brown again.
                frmLookup.Label2.Enabled = True
                frmLookup.Label2.BackColor = Color.LightGreen

            End If
        End If

    End Sub
    ''' <summary>
    ''' Blanks every lookup label and shared field so nothing from the previous callsign reaches the
    ''' next ADIF. The QSL indicators go back to maroon and the update mark to brown, and only a
    ''' matching reply turns them green.
    ''' </summary>
    Public Sub allClear()
        With frmLookup

            .Label1.Text = ""
            .Label4.Text = ""
            .Label5.Text = ""
            .Label6.Text = ""
            .Label7.Text = ""
            .Label8.Text = ""
            .Label9.Text = ""
            .Label10.Text = ""
            .Label11.Text = ""
            .Label18.Text = ""
            .Label1.BackColor = Color.Transparent
            .Label13.BackColor = Color.Maroon
            .Label14.BackColor = Color.Maroon
            .Label15.BackColor = Color.Maroon
            .LinkLabel1.Text = ""
            .LinkLabel2.Text = ""
            .Label29.Text = ""
            .Label31.Text = ""

        End With
        strFname = ""
        strQTH = ""
        strState = ""
        strCounty = ""
        strCountry = ""
        strGrid = ""
        strIOTA = ""
        strQSLMgr = ""
        frmLookup.Label2.BackColor = Color.Brown
        frmLookup.Label13.BackColor = Color.Maroon
        frmLookup.Label14.BackColor = Color.Maroon
        frmLookup.Label15.BackColor = Color.Maroon
        strEmail = ""
        strWEB = ""
        strDistrict = ""
        strDOK = ""
    End Sub

    ''' <summary>
    ''' Needs idString from a successful login. The reply is handled later by
    ''' WebBrowser1_DocumentCompleted, so strCall must stay set until then.
    ''' </summary>
    Private Sub Search()
        allClear()
        Label4.Text = "Searching " & strCall
        callString = "callsign=" & strCall 'return results for a specific callsign as it appears in database 
        ' TextBox1 is emptied so the tag searches that follow can see only the new reply.
        TextBox1.Text = ""

        WebBrowser1.Navigate(My.Settings.HamQTHUrl & "?id=" & idString & "&" & callString & "&prg=TOUR_PROGRAM_NAME")

    End Sub

    ''' <summary>
    ''' Copies the reply's body text to TextBox1 and tests it in a fixed order: the two session
    ''' errors, bad credentials, unknown callsign, then either a lookup result or a login reply. An
    ''' expired session logs in again and enables Timer3, which repeats the search.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        TextBox1.Text = WebBrowser1.Document.Body.InnerText
        If InStr(TextBox1.Text, "<error>session does not exist</error>") Then
            Label4.Text = "Sessiont timeout"
            Label5.BackColor = Color.Brown
            frmSetup.Show()
        ElseIf InStr(TextBox1.Text, "<error>Session does not exist or expired</error>") Then
            Label4.Text = "Sessiont timeout"
            Label5.BackColor = Color.Brown
            LogIn()
            ' Timer3 repeats the last search after the new login; it switches itself off only once
            ' strCall is non-empty.
            Timer3.Enabled = True

        ElseIf InStr(TextBox1.Text, "<error>Wrong user name or password</error>") Then
            Label4.Text = " Username/password incorrect"
            Label5.BackColor = Color.Brown
            frmSetup.Show()
            '  USERNAME/PASSWORD problem handler  
        ElseIf InStr(TextBox1.Text, "Callsign not found") Then
            Label4.Text = strCall & " not found" ' don't clear incoming callsign buffer here.  It is needed on the next valid callsign search by user   
        Else
            Label5.BackColor = Color.LightGreen
            ' Tag text is cut by position. '<callsign>' is 10 characters, so for
            ' '<callsign>ab1cd</callsign>' posFrom is 1 and posTo is 16, the length is 16-1-10 =
            ' 5, and Mid from 11 gives ab1cd.
            If InStr(TextBox1.Text, "<callsign>") <> 0 And InStr(TextBox1.Text, "</callsign>") <> 0 Then
                posFrom = InStr(TextBox1.Text, "<callsign>")
                posTo = InStr(TextBox1.Text, "</callsign>")
                lenCallsign = posTo - posFrom - 10
                strCallsign = Mid(TextBox1.Text, posFrom + 10, lenCallsign) 'Final result is the callsign in UCASE 
                strCallsign = UCase(strCallsign)
                Label4.Text = strCallsign & " found"

                ReadData()
                frmLookup.Show()
                frmLookup.Label1.Text = strCallsign
                ' Automatic transfer runs only when the last message parsed was not a QSO update.
                If AutoTransferToolStripMenuItem.Checked And posCallUpdate = 0 Then TransferAll()
                AppActivate("Logger32")  'Jump back to where we were
            Else
                'so we have a good result
                posFrom = InStr(TextBox1.Text, "<session_id>") ' 8, syntax is InStr (instring, searchstring) 
                ' '<session_id>' is 12 characters, so after this step posFrom points at the id
                ' itself and posTo - posFrom is its length.
                posFrom = posFrom + 12
                posTo = InStr(TextBox1.Text, "</session_id>")
                lenSessionID = posTo - posFrom
                idString = Mid(TextBox1.Text, posFrom, lenSessionID)
                Label4.Text = "waiting for lookup"
                Label7.Text = idString
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each field is cut from the first occurrence of its tag: the start is the tag position plus
    ''' the tag length, and the length is the closing tag position minus that start. Most missing
    ''' fields are blanked both in the shared variable and on frmLookup; a missing nick keeps the
    ''' empty value from allClear. Country and district must be read before StateCNTYCheck, which
    ''' derives state and county from them.
    ''' </summary>
    Private Sub ReadData()

        'Final result is the callsign in UCASE 
        'now find the FIRST NAME
        If InStr(TextBox1.Text, "<nick>") Then
            posFrom = InStr(TextBox1.Text, "<nick>") ' syntax is InStr (instring, searchstring) 
            posTo = InStr(TextBox1.Text, "</nick>")
            lenfName = posTo - posFrom - 6
            strFname = Mid(TextBox1.Text, posFrom + 6, lenfName)
            ' Keeps only the first word of the nick: 'John (Jack)' becomes 'John Jack' and then
            ' 'John'. Commas become spaces, so they split the nick as well.
            strFname = Replace(strFname, ",", " ")
            strFname = Replace(strFname, "*", "")
            strFname = Replace(strFname, "(", "")
            strFname = Replace(strFname, ")", "")
            Dim sFname() As String = Split(strFname, " ")
            strFname = sFname(0)
            frmLookup.Label4.Text = strFname
        End If

        ' strQTH is in TextBox.Text 
        If InStr(TextBox1.Text, "<qth>") Then
            posFrom = InStr(TextBox1.Text, "<qth>")   ' syntax is InStr (instring, searchstring)
            posTo = InStr(TextBox1.Text, "</qth>")
            lenQTH = posTo - posFrom - 5
            strQTH = Mid(TextBox1.Text, posFrom + 5, lenQTH)
            frmLookup.Label5.Text = strQTH
        Else
            strQTH = ""
            frmLookup.Label5.Text = ""
        End If
        If InStr(TextBox1.Text, "<country>") Then
            posFrom = InStr(TextBox1.Text, "<country>")
            posTo = InStr(TextBox1.Text, "</country>")
            lenCountry = posTo - posFrom - 9
            strCountry = Mid(TextBox1.Text, posFrom + 9, lenCountry)
            frmLookup.Label8.Text = strCountry
        Else
            strCountry = ""
            frmLookup.Label8.Text = ""
        End If
        If InStr(TextBox1.Text, "<district>") Then
            posFrom = InStr(TextBox1.Text, "<district>")   ' syntax is InStr (instring, searchstring)
            posTo = InStr(TextBox1.Text, "</district>")
            lenDistrict = posTo - posFrom - 10
            strDistrict = Mid(TextBox1.Text, posFrom + 10, lenDistrict)
            frmLookup.Label29.Text = strDistrict
        Else
            strDistrict = ""
            frmLookup.Label29.Text = ""
            frmLookup.Label29.Text = strDistrict
        End If
        StateCNTYCheck()

        'strState and County are in TextBox.Text 
        ' A DOK exists in TextBox.Text as <dok>G12</dok>
        ' The code below handles the US only strState and strCounty Cases, so this routine should
        ' Handle other countries having states or counties assoicated with them.
        ' I need other cases to test...  and examples

        'Grid is in TextBox.Text 
        If InStr(TextBox1.Text, "<grid>") Then
            posFrom = InStr(TextBox1.Text, "<grid>")   ' syntax is InStr (instring, searchstring) 
            posTo = InStr(TextBox1.Text, "</grid>")
            lenGrid = posTo - posFrom - 6
            strGrid = Mid(TextBox1.Text, posFrom + 6, lenGrid)
            frmLookup.Label9.Text = strGrid
        Else
            strGrid = ""
            frmLookup.Label9.Text = ""
        End If
        If InStr(TextBox1.Text, "<iota>") Then
            posFrom = InStr(TextBox1.Text, "<iota>")   ' syntax is InStr (instring, searchstring) 
            ' IOTA is taken as a fixed six characters after the tag, without looking for a closing
            ' tag.
            lenIOTA = 6
            strIOTA = Mid(TextBox1.Text, posFrom + 6, lenIOTA)
            frmLookup.Label10.Text = strIOTA
        Else
            strIOTA = ""
            frmLookup.Label10.Text = ""

        End If
        If InStr(TextBox1.Text, "<qsl_via>") Then
            posFrom = InStr(TextBox1.Text, "<qsl_via>")   ' syntax is InStr (instring, searchstring) 
            posTo = InStr(TextBox1.Text, "</qsl_via>")
            lenQSLMgr = posTo - posFrom - 9
            strQSLMgr = Mid(TextBox1.Text, posFrom + 9, lenQSLMgr)
            frmLookup.Label11.Text = strQSLMgr
        Else
            strQSLMgr = ""
            frmLookup.Label11.Text = "" 'funny I am not changing color with lack of a qsl_mgr 

        End If
        ' Only a value starting with Y turns an indicator green; anything else leaves the maroon
        ' set by allClear.
        If InStr(TextBox1.Text, "<qsl>Y") Then
            frmLookup.Label13.BackColor = Color.LightGreen
        End If

        If InStr(TextBox1.Text, "<lotw>Y") Then
            frmLookup.Label14.BackColor = Color.LightGreen

        End If
        If InStr(TextBox1.Text, "<eqsl>Y") Then
            frmLookup.Label15.BackColor = Color.LightGreen
        End If
        If InStr(TextBox1.Text, "<email>") Then
            posFrom = InStr(TextBox1.Text, "<email>")   ' syntax is InStr (instring, searchstring) 
            posTo = InStr(TextBox1.Text, "</email>")
            lenEmail = posTo - posFrom - 7
            strEmail = Mid(TextBox1.Text, posFrom + 7, lenEmail)
            frmLookup.LinkLabel1.Text = strEmail
        Else
            strEmail = ""
            frmLookup.LinkLabel1.Text = ""
        End If

        If InStr(TextBox1.Text, "<web>") Then
            posFrom = InStr(TextBox1.Text, "<web>")   ' syntax is InStr (instring, searchstring) 
            posTo = InStr(TextBox1.Text, "</web>")
            lenWEB = posTo - posFrom - 5
            strWEB = Mid(TextBox1.Text, posFrom + 5, lenWEB)
            frmLookup.LinkLabel2.Text = strWEB
        Else
            strWEB = ""
            frmLookup.LinkLabel2.Text = ""
        End If
        ' Update lookups mark the callsign label light purple; normal lookups leave it
        ' transparent.
        If flagUpdate Then
            frmLookup.Label1.BackColor = Color.FromArgb(192, 192, 255)
        Else
            frmLookup.Label1.BackColor = Color.Transparent
        End If
    End Sub
    ''' <summary>
    ''' Derives strState and strCounty per country from the district, the US tags or the DOK. For a
    ''' country not listed, both stay as allClear left them, which is empty.
    ''' </summary>
    Private Sub StateCNTYCheck()
        Select Case strCountry
            ' Canada uses the whole district as the state and never sets a county.
            Case "Canada"
                'Make sure state/county were not found
                If strDistrict <> "" Then
                    strState = strDistrict
                    frmLookup.Label6.Text = strState
                Else
                    strState = ""
                    frmLookup.Label6.Text = ""
                End If
                strCounty = ""
                frmLookup.Label7.Text = ""
            Case "Russia (European)", "Russia (Asiatic)"
                'Make sure state/county were not found
                If strDistrict <> "" Then
                    ' The first two characters are the state. A four-character district gives
                    ' characters 3-4 as the county, so 'ABCD' gives AB and CD; any other length
                    ' skips the third character and takes characters 4-5.
                    strState = Mid(strDistrict, 1, 2)
                    frmLookup.Label6.Text = strState
                    If lenDistrict = 4 Then
                        strCounty = Mid(strDistrict, 3, 2)
                        frmLookup.Label7.Text = strCounty
                    Else
                        strCounty = Mid(strDistrict, 4, 2)
                        frmLookup.Label7.Text = strCounty
                    End If
                Else
                    strState = ""
                    frmLookup.Label6.Text = ""
                    strCounty = ""
                    frmLookup.Label7.Text = ""
                End If

            Case "United States", "Hawaii", "Alaska"

                ' The state is read as the two characters after the 10-character tag. The county
                ' is cut out up to its closing tag, and it is left empty for Alaska.
                If InStr(TextBox1.Text, "<us_state>") Then
                    posFrom = InStr(TextBox1.Text, "<us_state>")   ' syntax is InStr (instring, searchstring) 
                    lenState = 2
                    strState = Mid(TextBox1.Text, posFrom + 10, lenState)
                    frmLookup.Label6.Text = strState
                Else
                    strState = ""
                    frmLookup.Label6.Text = ""
                End If
                If InStr(TextBox1.Text, "<us_county>") <> 0 And strCountry <> "Alaska" Then ' hamqth gives Alaskan countys but they are not valid
                    posFrom = InStr(TextBox1.Text, "<us_county>")   ' syntax is InStr (instring, searchstring)
                    posTo = InStr(TextBox1.Text, "</us_county>")
                    lenCounty = posTo - posFrom - 11
                    strCounty = Mid(TextBox1.Text, posFrom + 11, lenCounty)
                    frmLookup.Label7.Text = strCounty
                Else
                    strCounty = ""
                    frmLookup.Label7.Text = ""
                End If

            Case "Germany"
                ' The DOK's first character is the state. A three-character DOK gives its last two
                ' characters as the county ('G12' gives G and 12), and a two-character DOK is
                ' padded ('G5' gives G and 05). Any other length leaves the county empty.
                If InStr(TextBox1.Text, "<dok>") Then
                    posFrom = InStr(TextBox1.Text, "<dok>")
                    posTo = InStr(TextBox1.Text, "</dok>")
                    lenDOK = posTo - posFrom - 5
                    strDOK = Mid(TextBox1.Text, posFrom + 5, lenDOK)
                    frmLookup.Label31.Text = strDOK
                    strState = Mid(strDOK, 1, 1)
                    frmLookup.Label6.Text = strState
                    If lenDOK = 3 Then
                        strCounty = Mid(strDOK, 2, 2)
                        frmLookup.Label7.Text = strCounty
                    ElseIf lenDOK = 2 Then
                        strCounty = "0" & Mid(strDOK, 2, 1)
                        frmLookup.Label7.Text = strCounty
                    End If
                Else
                    strState = ""
                    strCounty = ""
                    frmLookup.Label6.Text = ""
                    frmLookup.Label7.Text = ""

                End If

            Case "Japan"
                'Make sure state/county were not found
                If strDistrict <> "" Then
                    ' The first two characters are the state. Lengths 4, 5 and 6 take everything
                    ' from character 3 as the county, and any other length leaves it empty.
                    strState = Mid(strDistrict, 1, 2)
                    frmLookup.Label6.Text = strState
                    If lenDistrict = 4 Then
                        strCounty = Mid(strDistrict, 3, 2)
                        frmLookup.Label7.Text = strCounty
                    ElseIf lenDistrict = 6 Then
                        strCounty = Mid(strDistrict, 3)     ' length is 6 everything after 2 digits
                        frmLookup.Label7.Text = strCounty
                    ElseIf lenDistrict = 5 Then
                        strCounty = Mid(strDistrict, 3) '  length is 5 everything after 2 digits
                        frmLookup.Label7.Text = strCounty
                    End If
                Else
                    strState = ""
                    strCounty = ""
                    frmLookup.Label6.Text = ""
                    frmLookup.Label7.Text = ""
                End If
        End Select
    End Sub
    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        frmSetup.Show()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Me.Close()
    End Sub

    Private mousePoint As Point
    ''' <summary>
    ''' Together with Label5_MouseMove, this lets the form be dragged by Label5 or by its own
    ''' background. The press point is remembered, and each move shifts the form by how far the
    ''' cursor has gone from it.
    ''' </summary>
    Private Sub Label5_MouseDown(sender As Object, e As MouseEventArgs) Handles Label5.MouseDown, MyBase.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Label5_MouseMove(sender As Object, e As MouseEventArgs) Handles Label5.MouseMove, MyBase.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Me.Left += e.X - mousePoint.X  ' calculate the difference between the location stored in 
            Me.Top += e.Y - mousePoint.Y   ' mousePoint and the location the mouse has been moved to
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' One-shot startup delay, armed by a successful handshake.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        If strCall <> "" Then Search()  ' look up incoming callsign

    End Sub

    ''' <summary>
    ''' Builds the ADIF sent to Logger32 from the fields ticked on frmSetupField, in a fixed order,
    ''' each as a tag with the value's Len followed by the value. A ticked field with an empty value
    ''' is still written with length 0, and the QSL manager goes out as COMMENT.
    ''' </summary>
    Sub CreateADIF()
        sendADIF = ""
        If frmSetupField.CheckBox1.Checked Then sendADIF = "<NAME:" & Str(Len(strFname)) & ">" & strFname
        If frmSetupField.CheckBox2.Checked Then sendADIF &= "<QTH:" & Str(Len(strQTH)) & ">" & strQTH
        If frmSetupField.CheckBox3.Checked Then sendADIF &= "<STATE:" & Str(Len(strState)) & ">" & strState
        If frmSetupField.CheckBox4.Checked Then sendADIF &= "<CNTY:" & Str(Len(strCounty)) & ">" & strCounty
        If frmSetupField.CheckBox5.Checked Then sendADIF &= "<IOTA:" & Str(Len(strIOTA)) & ">" & strIOTA
        If frmSetupField.CheckBox6.Checked Then sendADIF &= "<GRIDSQUARE:" & Str(Len(strGrid)) & ">" & strGrid
        If frmSetupField.CheckBox7.Checked Then sendADIF &= "<COMMENT:" & Str(Len(strQSLMgr)) & ">" & strQSLMgr
    End Sub
    ''' <summary>
    ''' Called after a lookup when AutoTransfer is checked. Nothing is sent if no field is ticked or
    ''' the Logger32 text box handle is still unknown.
    ''' </summary>
    Sub TransferAll()
        CreateADIF()
        If Len(sendADIF) > 0 And Logger32TextBoxhWnd <> 0 Then
            ' See SendMessageString example at  http://www.activevb.de/tutorials/tut_messages/tut_messages.html
            SendMessage(Logger32TextBoxhWnd, 12, 0, sendADIF)  ' Send a copyDataStruct to that TextBox 
        End If
    End Sub

    ''' <summary>
    ''' Armed after a re-login. It keeps ticking without effect until a callsign is stored, then
    ''' searches once and stops.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        If strCall <> "" Then
            Search()
            Timer3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the lookup window between its full height of 274 and its compact height of 170,
    ''' following the item's Checked state at click time; the same state is saved on close as
    ''' ShowAll.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If ToolStripMenuItem1.Checked Then
            frmLookup.Height = 274
        Else
            frmLookup.Height = 170
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts from Label11's font and is limited to 9-14 points. Its result is not
    ''' checked, so a cancel applies the starting font again. The chosen font goes to Label4 through
    ''' Label11 and is saved at once.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        FontDialog1.Font = frmLookup.Label11.Font
        FontDialog1.MaxSize = 14
        FontDialog1.MinSize = 9
        FontDialog1.ShowDialog()
        With frmLookup
            .Label4.Font = FontDialog1.Font
            .Label5.Font = FontDialog1.Font
            .Label6.Font = FontDialog1.Font
            .Label7.Font = FontDialog1.Font
            .Label8.Font = FontDialog1.Font
            .Label9.Font = FontDialog1.Font
            .Label10.Font = FontDialog1.Font
            .Label11.Font = FontDialog1.Font
        End With
        My.Settings.LookupWindowFont = FontDialog1.Font
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        frmSetupField.Show()
    End Sub
End Class
