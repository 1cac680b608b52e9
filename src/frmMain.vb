' Sends a typed command string to a device over either a serial port or a TCP connection, and logs
' each step in the list box LB. GetCommand turns the text in txtChar into raw characters, where
' each <hh> token becomes the character with that hex code. ChangeData goes the other way on
' replies, so control characters show as <hh>. On the serial path, SPort_DataReceived runs off the
' UI thread and stores converted reply text in BufferData under BufferLock. Timer1_Tick later
' checks that text against the acknowledgement expected for the address picked in CmbAddress. On
' the TCP path, SendCommand writes and GetData reads at once on the calling thread, and CommMode
' decides which path is used.
Imports System.Text
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports System.Globalization

Public Class frmMain
    Public Language As String
    ''' <summary>
    ''' Reply text already run through ChangeData. It is shared between the serial event thread and
    ''' the UI timer, so it is read and written under BufferLock there.
    ''' </summary>
    Dim BufferData As String
    Private ReadOnly BufferLock As New Object
    Private WithEvents SPort As New SerialPort   'IO.Ports.SerialPort
    Private WithEvents TCP As New TcpClient
    Dim ip As IPv5
    ''' <summary>
    ''' Holds the selected tab's text, "Comport" or "TCP/IP"; it starts as "Comport" on load.
    ''' </summary>
    Dim CommMode As String
    ''' <summary>
    ''' Set by SendCommand and GetData when they fail, since those return False or "" instead of
    ''' showing a message.
    ''' </summary>
    Dim ErrMSg As String        '錯誤訊息
    Dim ResponseMsg As String '回應訊息(First two Reader's DIP number)    

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化
        MenuLangText()
        Me.Text = "Melvolio Change Address Software v" & My.Application.Info.Version.ToString()
        lblHint.Text = Lang("MeAPHint")
        ' The baud rate is selected before any port, so its SelectedIndexChanged leaves early on
        ' the empty port text. Selecting port index 0 next then opens the first port at 4800; with
        ' no ports, nothing opens.
        If CommMode = "" Then
            CommMode = "Comport"
        End If
        '設定COMPORT
        For i As Integer = 1 To My.Computer.Ports.SerialPortNames.Count
            CmbComPort.Items.Add(My.Computer.Ports.SerialPortNames.Item(i - 1))
        Next
        CmbBaudRate.Items.AddRange(New Object() {"4800", "9600", "19200", "33600", "56000", "115200"})
        CmbBaudRate.SelectedIndex = 0
        If CmbComPort.Items.Count > 0 Then
            CmbComPort.SelectedIndex = 0
        End If

        '組成卡機可選擇的地址
        For fc As Integer = 0 To 99
            If fc <= 9 Then
                CmbAddress.Items.Add("0" & fc.ToString)
            Else
                CmbAddress.Items.Add(fc.ToString)
            End If
        Next

#Region "masked text"
        maskedTextBox1.TextMaskFormat = MaskFormat.IncludeLiterals
        maskedTextBox1.CutCopyMaskFormat = MaskFormat.IncludeLiterals

        ' Initialize form.
        SyncUIToControl()

#End Region

        ' With this set, leaving the box raises TypeValidationCompleted, which is where the field
        ' ip gets its value for BtnConnect_Click.
        maskedTextBox1.ValidatingType = GetType(IPv5)

        '初始化2 完成
    End Sub

    '變更語言
    Private Sub MenuEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEng.Click, MenuCHT.Click
        Dim mitem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Language = mitem.Text
        ' Only the text "English" checks the English item; any other menu text checks the other
        ' language item.
        If mitem.Text = "English" Then
            MenuEng.Checked = True
            MenuCHT.Checked = False
        Else
            MenuEng.Checked = False
            MenuCHT.Checked = True
        End If
        MenuLangText()
    End Sub

    ''' <summary>
    ''' Returns True only when Open succeeds. An empty name or zero rate returns the default False
    ''' without touching the port, and an exception is shown and also gives False.
    ''' </summary>
    Private Function OpenComPort(ByVal PortName As String, ByVal tRate As Integer) As Boolean
        Try
            If PortName = "" Or tRate = 0 Then
                Exit Function
            End If
            ' SerialPort does not allow PortName to be changed while open, so the port is closed
            ' before the new settings are applied.
            If SPort.IsOpen = True Then
                SPort.Close()
            End If

            SPort.PortName = PortName
            SPort.Parity = Parity.None
            SPort.DataBits = 8
            SPort.StopBits = StopBits.One
            SPort.BaudRate = tRate
            SPort.Handshake = Handshake.None
            ' A threshold of 1 makes DataReceived fire as soon as any byte arrives, rather than
            ' waiting for a fuller buffer.
            SPort.ReceivedBytesThreshold = 1

            If SPort.IsOpen = False Then
                SPort.Open()
                OpenComPort = True
                lblChoose.Enabled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Sub AddLB(ByVal tMsg As String)
        Try
            LB.Items.Add(tMsg)
            LB.ScrollAlwaysVisible = True
            ' Selecting the newest item keeps the list scrolled to the latest message.
            LB.SetSelected(LB.Items.Count - 1, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changing either combo box reopens the port with the current pair of values, so a new choice
    ''' takes effect without pressing the open button.
    ''' </summary>
    Private Sub CmbComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbComPort.SelectedIndexChanged, CmbBaudRate.SelectedIndexChanged
        Try
            Dim OK As Boolean
            Dim PortName As String = ""
            Dim tRate As Integer = 0

            If CmbBaudRate.Text = "" Or CmbComPort.Text = "" Then Exit Sub
            tRate = Val(CmbBaudRate.Text)
            PortName = CmbComPort.Text

            OK = OpenComPort(PortName, tRate)
            If OK = True Then
                '設成功
                AddLB("Open " & CmbComPort.Text & "," & CmbBaudRate.Text & "bps OK!")
            Else
                '設失敗
                AddLB("Open" & CmbComPort.Text & "," & CmbBaudRate.Text & "bps Not OK!")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SPort.DataReceived
        Dim tmp As String

        Try
            If e.EventType <> SerialData.Chars Then
                Exit Sub
            End If
            ' The pause lets the rest of a multi-byte reply arrive, so that ReadExisting picks up
            ' more of it in one go.
            Thread.Sleep(100)
            tmp = ""
            SyncLock BufferLock
                ' New bytes are appended to what is already buffered. Running ChangeData again
                ' over the older part changes nothing, because its output holds only printable
                ' characters.
                tmp = BufferData & SPort.ReadExisting()
                '改變讀到的值
                BufferData = ChangeData(tmp)
            End SyncLock

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so list updates are direct. Clearing BufferData under the same lock
    ''' makes each reply reported once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ReString As String
        SyncLock BufferLock
            If BufferData <> "" Then
                '判斷是不是設定成功
                ReString = ChangeData(BufferData)
                ' For example, reply bytes 0x54 0x06 '0' '5' 0x03 0x0D 0x0A with address "05"
                ' become "T<06>05<03><0D><0A>" and count as OK. Any other reply, including a
                ' partial one, counts as NotOK.
                If ReString = "T<06>" & CmbAddress.Text & "<03><0D><0A>" Then
                    AddLB(Lang("OK"))
                Else
                    AddLB(Lang("NotOK"))
                End If
                BufferData = ""
            End If
        End SyncLock
    End Sub
    '發送
    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '送出
        Dim tmp As String

        '可以送指令
        Try
            '清除Buffer
            BufferData = ""
            '送出
            tmp = GetCommand(txtChar.Text)

            '清除Buffer
            BufferData = ""

            txtMsg.Text = ResponseMsg
            AddLB("[Output]----" & txtChar.Text)
            ' The serial reply is not read here. It arrives through SPort_DataReceived and is
            ' judged by Timer1_Tick.
            If CommMode = "Comport" Then
                '---判斷設定地址與RS232的值---'
                SPort.ReadTimeout = 1000
                SPort.Write(tmp)
                '只要設定的值大於0就會有回應
                Thread.Sleep(1000)
            Else
                ' IP
                TCP.SendTimeout = 1000
                If SendCommand(tmp) = True Then
                    AddLB("[Input]----" & GetData())
                End If


            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '產生字串
    Private Function GetCommand(ByVal tmp As String) As String
        Try
            Dim Ret As String = ""
            Dim m As Integer = 0 '控制終止Loop;從Loop跳出
            Do While InStr(tmp, "<", CompareMethod.Binary) <> 0
                If InStr(tmp, "<", CompareMethod.Binary) <> 1 And InStr(tmp, "<", CompareMethod.Binary) <> 0 Then
                    Ret &= Mid(tmp, 1, InStr(tmp, "<", CompareMethod.Binary) - 1)
                    tmp = Mid(tmp, (InStr(tmp, "<", CompareMethod.Binary)))
                Else ''<05>
                    '100702---->因為數字<08>會被 inStr 判斷為不存在?????
                    m = InStr(tmp, "<", CompareMethod.Binary) '去判斷是否括號是終止
                    ' A '<' with no '>' after it is sent as typed.
                    If InStr(tmp, ">", CompareMethod.Binary) = 0 Then Exit Do

                    ' Only the two characters after "<" are read as hex. The rest of the text is
                    ' cut at the first ">" found anywhere in it.
                    Ret &= Chr(Val("&H" & (Mid(tmp, InStr(tmp, "<", CompareMethod.Binary) + 1, 2))))
                    tmp = Mid(tmp, (InStr(tmp, ">", CompareMethod.Binary) + 1))
                End If
            Loop
            If tmp <> "" Then Ret &= tmp
            GetCommand = Ret
        Catch ex As Exception
            GetCommand = ""
            MessageBox.Show(ex.Message)
        End Try

    End Function
    '開啟comport
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click
        Dim OK As Boolean
        Dim PortName As String = ""
        Dim tRate As Integer = 0

        Try
            PortName = CmbComPort.Text
            tRate = 0
            If CmbBaudRate.Text <> "" Then
                tRate = Val(CmbBaudRate.Text)
            End If
            OK = OpenComPort(PortName, tRate)

            If OK = True Then
                '設成功
                AddLB("Open " & CmbComPort.Text & "," & CmbBaudRate.Text & "bps OK!")
            Else
                '設失敗
                AddLB("Open" & CmbComPort.Text & "," & CmbBaudRate.Text & "bps Not OK!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    '關閉comport
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Try
            SPort.Close()

            lblChoose.Enabled = False
        Catch ex As Net.Sockets.SocketException
        Catch ex As ObjectDisposedException

        End Try

    End Sub

    ''' <summary>
    ''' Maps every character with code 0 to 32 or 127 to a &lt;hh&gt; token, and leaves all other
    ''' characters as they are. For example, CR (13) becomes "&lt;0D&gt;" and a space becomes
    ''' "&lt;20&gt;".
    ''' </summary>
    Private Function ChangeData(ByVal tmp As String) As String
        Try
            Dim i As Integer
            Dim ReadByte As String
            Dim Ret As String

            Ret = ""
            For i = 1 To Len(tmp)
                ReadByte = Mid(tmp, i, 1)
                Select Case (Asc(ReadByte))
#Region " 去掉小於20的ascii code "
                    ' For codes 0 to 9 the decimal digit equals the hex digit, so "<0" & digit &
                    ' ">" gives the same two-digit form as the hex case. For example, 6 becomes
                    ' "<06>".
                    Case 0 To 9
                        If Asc(ReadByte).ToString.Length < 2 Then
                            Ret = Ret & "<0" & Asc(ReadByte) & ">"
                        Else
                            Ret = Ret & "<" & Asc(ReadByte) & ">"
                        End If
                    Case 10 To 32, 127 'you can replace 32 to 1f
                        If Hex(Asc(ReadByte)).Length < 2 Then
                            Ret = Ret & "<0" & Hex(Asc(ReadByte)) & ">"
                        Else
                            Ret = Ret & "<" & Hex(Asc(ReadByte)) & ">"
                        End If
#End Region
#Region "畫面所顯示的文字"
                    Case Else
                        Ret &= Mid(tmp, i, 1)
#End Region
                End Select
            Next
            ChangeData = Ret
        Catch ex As Exception
            ChangeData = ""
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Switching tabs closes the transport that the other tab uses, so only the chosen one stays
    ''' open.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Dim mTabControl As TabControl = CType(sender, TabControl)

        CommMode = mTabControl.SelectedTab.Text

        If mTabControl.SelectedTab.Text = "Comport" Then
            TCP.Close()
        ElseIf mTabControl.SelectedTab.Text = "TCP/IP" Then
            SPort.Close()
            lblChoose.Enabled = False
        End If
    End Sub

#Region "USING TCPIP"
    Private Sub lblCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCommand.Click

    End Sub

    Private Sub BtnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Try
            Dim strPort As String
            Dim strIP As String

            strPort = Me.txtPortNo.Text
            ' ip is whatever the last TypeValidationCompleted stored. A failed validation leaves
            ' IPv5.InvalidIPv5 there.
            strIP = ip.ToString

            ' A closed TcpClient cannot be reused, so the earlier one is closed and each connect
            ' starts with a new one.
            TCP.Close()
            TCP = New TcpClient()

            If Not TCP.Connected Then
                ' A port number that is not numeric makes CInt throw, and the catch below shows
                ' the message.
                TCP.Connect(strIP, CInt(strPort))
                If TCP.Connected Then
                    AddLB("Connect OK")
                    lblChoose.Enabled = True
                Else
                    AddLB("Connect Not OK")
                    lblChoose.Enabled = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub maskedTextBox1_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles maskedTextBox1.MaskInputRejected
        MessageBox.Show("Mask input rejected at position: " & e.Position.ToString(CultureInfo.CurrentCulture))
    End Sub

    Private Sub maskedTextBox1_TypeValidationCompleted(ByVal sender As Object, ByVal e As TypeValidationEventArgs) Handles maskedTextBox1.TypeValidationCompleted
        If e.IsValidInput Then
            ip = DirectCast(e.ReturnValue, IPv5)
        Else
            ip = IPv5.InvalidIPv5
            MessageBox.Show("Type validation failed.  Message: " & e.Message)
        End If
    End Sub

    Private Sub SyncUIToControl()
        ' InsertKey mode.
        Me.maskedTextBox1.InsertKeyMode = InsertKeyMode.Insert
    End Sub 'SyncUIToControl

    ''' <summary>
    ''' Success is reported by whether TCP is still connected after closing. Exceptions are dropped
    ''' without a message.
    ''' </summary>
    Private Sub BtnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDisconnect.Click
        Try
            Dim stm As NetworkStream
            If IsNothing(TCP.Client) = False And TCP.Connected Then
                stm = TCP.GetStream()
                stm.Close()
                TCP.Close()
            End If
            If Not TCP.Connected Then
                AddLB("Close OK")
                Exit Sub
            Else
                AddLB("Close Not OK")
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Text is sent as ASCII, so any character above code 127 goes out as "?". The one-second pause
    ''' gives the device time to answer before GetData reads. The result is False when the stream
    ''' cannot be written or an exception occurs.
    ''' </summary>
    Private Function SendCommand(ByVal cmd As String) As Boolean
        ErrMSg = ""
        Dim stm As NetworkStream
        Try
            stm = TCP.GetStream()
            If (stm.CanWrite) Then
                Dim sendBytes As [Byte]() = Encoding.ASCII.GetBytes(cmd)
                stm.Write(sendBytes, 0, sendBytes.Length)
                Thread.Sleep(1000)
                Return True
            Else
                ErrMSg = "Can't write to the NetworkStream"
            End If
        Catch ex As Exception
            SendCommand = False
            ErrMSg = ex.Message
        End Try
    End Function 'SendCommand

    ''' <summary>
    ''' Waits 200 ms, then reads only while bytes are already waiting, so a reply arriving later
    ''' than that is missed. Output is passed through ChangeData so control characters appear as
    ''' &lt;hh&gt;. On any exception it returns "" and leaves the reason in ErrMSg.
    ''' </summary>
    Private Function GetData() As String
        Dim numberOfBytesRead As Integer = 0
        Dim counter As Integer = 0
        Try
            Dim stm As NetworkStream
            stm = TCP.GetStream()
            If (stm.CanRead) Then
                Dim myReadBuffer As New StringBuilder
                Thread.Sleep(200)
                ' The upper bound 1024 gives a 1025-byte array, and each Read takes at most that
                ' many bytes per pass of the loop.
                Dim myData(1024) As Byte
                Try

                    While stm.DataAvailable
                        numberOfBytesRead = stm.Read(myData, 0, myData.Length)
                        myReadBuffer.AppendFormat("{0}", Encoding.ASCII.GetString(myData, _
                                                                              0, numberOfBytesRead))
                    End While

                Catch ex As ArgumentOutOfRangeException
                    ErrMSg = ex.Message
                    Return ""
                Catch ex As Exception
                    ErrMSg = ex.Message
                    Return ""
                End Try

                Return ChangeData(myReadBuffer.ToString)
            Else
                Return ""
            End If
        Catch ex As Exception
            ErrMSg = ex.Message
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Works like ChangeData with two differences. Code 3 is kept as a raw character, and codes 10
    ''' to 32 and 127 get no zero padding, so 10 becomes "&lt;A&gt;" and 32 becomes "&lt;20&gt;".
    ''' </summary>
    Private Function GetHexString(ByVal strbuffer As String)
        Dim i As Integer = 0
        Dim strRet As String = ""
        Dim HexChar(strbuffer.Length) As String
        For i = 1 To strbuffer.Length
            ' Slot 0 of HexChar is never filled; the loop works on slots 1 to Length, in step with
            ' Mid's 1-based positions.
            HexChar(i) = Mid(strbuffer, i, 1)
            Select Case (Asc(HexChar(i)))
                Case 0 To 2, 4 To 9
                    If Asc(HexChar(i)).ToString.Length = 1 Then
                        HexChar(i) = "<0" & Asc(HexChar(i)) & ">"
                    Else
                        HexChar(i) = "<" & Asc(HexChar(i)) & ">"
                    End If
                Case 10 To 32, 127
                    If Asc(HexChar(i)).ToString.Length = 1 Then
                        HexChar(i) = "<" & Hex(Asc(HexChar(i))) & ">"
                    Else
                        HexChar(i) = "<" & Hex(Asc(HexChar(i))) & ">"
                    End If
                Case Else
            End Select
            strRet &= HexChar(i)
        Next
        Return strRet
    End Function

#End Region


End Class
