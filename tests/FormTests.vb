''' <summary>
''' What a user does in frmMain, shown as the program shows it. The serial and TCP/IP
''' tests need the reader stand-in on /dev/ttyS9 and 127.0.0.1:4001, as the README's test command
''' starts it.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Show raises Load before the form appears, and one DoEvents handles the pending messages, so
    ''' the start-up log line exists when a test reads it.
    ''' </summary>
    Private Shared Function Shown() As frmMain
        Dim Form As New frmMain
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Pumps the form's messages, Timer1's ticks among them, until the log's last line is Line.</summary>
    Private Shared Sub WaitForLastLine(ByVal Form As frmMain, ByVal Line As String)
        ' The five-second limit stops a reply that never comes from hanging the run; the Assert
        ' after the loop then reports the log's actual last line.
        Dim Until As Date = Now.AddSeconds(5)
        Do While Now < Until AndAlso Not (Form.LB.Items.Count > 0 AndAlso Form.LB.Items(Form.LB.Items.Count - 1).ToString = Line)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(Line, Form.LB.Items(Form.LB.Items.Count - 1))
    End Sub

    ''' <summary>As a user's click on a tab does, which raises TabControl1_Click.</summary>
    Private Shared Sub ClickTab(ByVal Form As frmMain, ByVal Index As Integer)
        ' Setting SelectedIndex does not raise Click, so the protected OnClick is invoked by
        ' reflection after it, when the new tab is already selected.
        Form.TabControl1.SelectedIndex = Index
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form.TabControl1, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartShowsTheTitleListsAndChineseLabels()
        Using Form As frmMain = Shown()
            Assert.StartsWith("Melvolio Change Address Software v", Form.Text)
            ' One item per two-digit address, "00" to "99", gives the 100 items.
            Assert.Equal(100, Form.CmbAddress.Items.Count)
            Assert.Equal("00", Form.CmbAddress.Items(0))
            Assert.Equal("99", Form.CmbAddress.Items(99))
            Assert.Equal(New Object() {"4800", "9600", "19200", "33600", "56000", "115200"}, Form.CmbBaudRate.Items.Cast(Of Object).ToArray())
            Assert.Equal("請選擇位址然後按下[發送]按鈕", Form.lblHint.Text)
            Assert.Equal("發送", Form.BtnSend.Text)
            ' Start-up opens the first listed port at 4800 bps and logs that as the log's first
            ' line.
            Assert.Equal("Open " & Form.CmbComPort.Items(0).ToString & ",4800bps OK!", Form.LB.Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesTheTexts()
        Using Form As frmMain = Shown()
            Form.MenuEng.PerformClick()
            Assert.Equal("Send", Form.BtnSend.Text)
            Assert.Equal("Reset", Form.cmbCommand.Items(0))
            Assert.True(Form.MenuEng.Checked)
            Form.MenuCHT.PerformClick()
            Assert.Equal("發送", Form.BtnSend.Text)
            Assert.Equal("重置", Form.cmbCommand.Items(0))
            Assert.False(Form.MenuEng.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLog()
        Using Form As frmMain = Shown()
            Form.LB.Items.Add("line")
            Form.BtnClear.PerformClick()
            Assert.Empty(Form.LB.Items)
        End Using
    End Sub

    <Fact>
    Public Sub SerialSendSetsTheAddressAndJudgesTheReply()
        Using Form As frmMain = Shown()
            ' With the reader on /dev/ttyS9, choosing "07" sends its set-address command; the
            ' reply echoes 07, the chosen address, so the last line becomes 設定成功.
            Form.CmbComPort.SelectedItem = "/dev/ttyS9"
            Form.CmbBaudRate.SelectedItem = "9600"
            Form.BtnOpen.PerformClick()
            Assert.Equal("Open /dev/ttyS9,9600bps OK!", Form.LB.Items(Form.LB.Items.Count - 1))
            Form.CmbAddress.SelectedItem = "07"
            Form.BtnSend.PerformClick()
            Assert.Equal("變更卡機位址為07", Form.LB.Items(Form.LB.Items.Count - 1))
            WaitForLastLine(Form, "設定成功")
            ' Typed text does not change the command, so the reader still answers 07. ("08" would
            ' select that item, which typing does not.)
            Form.CmbAddress.Text = "8"
            Form.BtnSend.PerformClick()
            WaitForLastLine(Form, "設定失敗")
            ' A '<' with no '>' after it is sent as typed.
            Dim GetCommand As Reflection.MethodInfo = GetType(frmMain).GetMethod("GetCommand", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' GetCommand runs on a pool thread with a five-second Wait, so a hang fails the test
            ' instead of stalling it; "<06>" becomes Chr(6) while the unclosed "<07" stays
            ' literal.
            Dim Command = Threading.Tasks.Task.Run(Function() GetCommand.Invoke(Form, New Object() {"<06>NW<07"}))
            Assert.True(Command.Wait(5000))
            Assert.Equal(Chr(6) & "NW<07", Command.Result)
        End Using
    End Sub

    <Fact>
    Public Sub SerialOpenNeedsAPortAndCloseClosesIt()
        Using Form As frmMain = Shown()
            ' The private SPort property is read by reflection once, before the clicks, so both
            ' IsOpen checks look at the same port object.
            Dim SPort As Object = GetType(frmMain).GetProperty("SPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form)
            ' With no port selected, Open logs an empty name and Not OK, yet the port opened at
            ' start-up stays open until Close.
            Form.CmbComPort.SelectedIndex = -1
            Form.BtnOpen.PerformClick()
            Assert.Equal("Open,4800bps Not OK!", Form.LB.Items(Form.LB.Items.Count - 1))
            Assert.True(SPort.IsOpen)
            Form.BtnClose.PerformClick()
            Assert.False(SPort.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub TcpConnectSendAndDisconnect()
        Using Form As frmMain = Shown()
            ClickTab(Form, 1)
            Dim IPBox As Control = Form.TabPage2.Controls("maskedTextBox1")
            IPBox.Focus()
            IPBox.Text = "127.000.000.001"
            Form.txtPortNo.Focus()
            Form.txtPortNo.Text = "4001"
            Form.BtnConnect.PerformClick()
            Assert.Equal("Connect OK", Form.LB.Items(Form.LB.Items.Count - 1))
            Form.CmbAddress.SelectedItem = "07"
            Form.BtnSend.PerformClick()
            ' The reply is logged with its control bytes written as hex in angle brackets; it is
            ' the reader's answer for address 07.
            Assert.Equal("[Input]----T<06>07<03><0D><0A>", Form.LB.Items(Form.LB.Items.Count - 1))
            Form.BtnDisconnect.PerformClick()
            Assert.Equal("Close OK", Form.LB.Items(Form.LB.Items.Count - 1))
        End Using
    End Sub
End Class
