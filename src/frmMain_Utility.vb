Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmMain
    '選單改變語言
    Private Sub MenuLangText()
        ' Rebuilds the command list and relabels the controls. Language is empty until a menu item
        ' is clicked, so the first load shows Chinese.
        Me.cmbCommand.Items.Clear()
        ' The test is an exact match on "English", so any other value of Language, not only the
        ' empty one, selects the Chinese branch.
        If Language = "English" Then
            ' Items.Clear above drops the old entries and the current selection. A language switch
            ' therefore leaves no command selected until the user picks one again. Both branches
            ' add eight entries in the same order.
            Me.cmbCommand.Items.AddRange(New Object() {"Reset", "Enable Compare Card Number", "Setting Records buffer", _
                                                       "Clear All Personal Access Map", "Receive Data", "Open Door", "Personal Access Map", "Initial Address"})

            lblComport.Text = "Comport No."
            lblBaudRate.Text = "Baud Rate"
            lblIP.Text = "IP Address"
            lblPortNo.Text = "Port No."
            lblChoose.Text = "Reader"
            lblAddress.Text = "Address"
            lblAddress2.Text = "Address"
            lblCommand.Text = "Command"
            BtnSend.Text = "Send"
            BtnOpen.Text = "Open"
            BtnClose.Text = "Close"
            BtnConnect.Text = "Connect"
            BtnDisconnect.Text = "Disconnect"
            ' Lang("MeAPHint") returns the same sentence, so editing the hint here does not change
            ' that text, and the reverse is also true.
            lblHint.Text = "Please Choose the address and push [Send] button."
            BtnClear.Text = "Clear"
        Else
            Me.cmbCommand.Items.AddRange(New Object() {"重置", "啟動比對卡號", "回叫讀卡記錄", _
                                                       "清除人員門禁資料", "接收讀卡記錄", "開門", "設定人員門禁資料", "重設卡機位址"})

            lblComport.Text = "通訊埠編號"
            lblBaudRate.Text = "速率"
            lblIP.Text = "IP位址"
            ' This label reads "Port No." in both languages. Only the other labels and buttons
            ' change text.
            lblPortNo.Text = "Port No."
            lblChoose.Text = "卡機"
            lblAddress.Text = "卡機位址"
            lblAddress2.Text = "卡機位址"
            lblCommand.Text = "選擇指令"
            BtnSend.Text = "發送"
            BtnOpen.Text = "開啟"
            BtnClose.Text = "關閉"
            BtnConnect.Text = "連線"
            BtnDisconnect.Text = "斷線"
            lblHint.Text = "請選擇位址然後按下[發送]按鈕"
            BtnClear.Text = "清除"
        End If
    End Sub

    ''' <summary>
    ''' Returns the text for a key in the current language. Keys must match exactly, and an unknown
    ''' key gives "". Entries that start with "=" or ", " are meant to follow a value.
    ''' </summary>
    Private Function Lang(ByVal tMsg As String) As String
        ' The result starts empty, and at most one case appends to it. The return value is
        ' therefore exactly one entry, or "" for a key not listed below.
        Dim ret As String
        ret = ""
        ' Each case compares the whole string, so "cardno" or "CardNo " matches nothing and
        ' returns "".
        Select Case tMsg
            Case "CardNo"
                If Language = "English" Then
                    ' For example, Lang("CardNo") in English returns "=Card Number". The caller
                    ' places that text after the field it describes.
                    ret &= "=Card Number"
                Else
                    ret &= "=卡號"
                End If
            Case "pass"
                If Language = "English" Then
                    ret &= "=Password(0001~9999)"
                Else
                    ret &= "=密碼(0001~9999)"
                End If
            Case "NNNN"
                If Language = "English" Then
                    ret &= "=Recards,if NNNN=0000, it will clear the records. If NNNN=0100,it will recall 100 records."
                Else
                    ret &= "=筆數,將讀卡記錄指標指向所指定的筆數,如果NNNN=0000,將會指向第0筆讀卡記錄(歸零)," & "如果NNNN=0100,指標將指向第100筆讀卡記錄"
                End If
            Case "NNNNN"
                If Language = "English" Then
                    ret &= "=Recards,if NNNNN=00000, it will clear the read buffer. If NNNN=00100, " & _
                    "the will point the read buffer at the 100th read record."
                Else
                    ret &= "=筆數,將讀卡記錄指標指向所指定的筆數,如果NNNNN=00000,將會指向第0筆讀卡記錄(歸零),如果NNNNN=00100,指標將指向第100筆讀卡記錄"
                End If
            Case "FFFF"
                If Language = "English" Then
                    ' The English "FFFF" text begins with a space and the Chinese text does not. A
                    ' caller that joins it straight after "FFFF" gets different spacing in the two
                    ' languages.
                    ret &= " is one of Function Codes, you can replace any F4 function code"
                Else
                    ret &= "是卡機參數之一,你可以替換任何4位數的卡機F4參數"
                End If
            Case "No adr"
                If Language = "English" Then
                    ret &= "Not choose Reader's address!"
                Else
                    ret &= "沒有選擇卡機位址!"
                End If
            Case "No"
                If Language = "English" Then
                    ret &= "No this command!"
                Else
                    ret &= "沒有這個指令!"
                End If
            Case "SM0001"
                If Language = "English" Then
                    ' Unlike most entries, this one begins with ":" rather than "=". It lists the
                    ' three codes and the last digits of the card numbers each code clears.
                    ret &= ":0001=Clear the last card number={0,1,2},0002=" & _
                    "Clear the last card number={3,4,5,6},0003=Clear the last card number={7,8,9}"
                Else
                    ret &= ":0001=清除卡號末位數0,1,2之卡號;0002=清除卡號末位數3,4,5,6之卡號,0003=清除卡號末位數7,8,9之卡號"
                End If
            Case "6677"
                If Language = "English" Then
                    ' "6677" has no leading separator. The text is meant to stand on its own, not
                    ' after a value.
                    ret &= "6666=Add a card number, 7777=Delete a card number."
                Else
                    ret &= "6666=新增卡號, 7777=刪除卡號"
                End If
            Case "PID"
                If Language = "English" Then
                    ret &= "=Personal ID Number"
                Else
                    ret &= "=身份證字號"
                End If
            Case "PIDB"
                If Language = "English" Then
                    ret &= "=The last 9 digits of Personal ID Number"
                Else
                    ret &= "=身份證字號末9碼"
                End If
            Case "V"
                If Language = "English" Then
                    ret &= "=Card Version Number"
                Else
                    ret &= "=卡片版次號"
                End If
            Case "NAME"
                If Language = "English" Then
                    ret &= "=4 digits chinese name or 8 digits english name. If not enough 8 digits, please replace [space]"
                Else
                    ret &= "=4位中文姓名或8位英文姓名,不足位數請補空白"
                End If
            Case "NAME2"
                If Language = "English" Then
                    ret &= "= 8 digits english name. If not enough 8 digits, please replace [space]"
                Else
                    ret &= "=8位英文姓名,不足位數請補空白"
                End If
            Case "OK"
                If Language = "English" Then
                    ret &= "Setting Success"
                Else
                    ret &= "設定成功"
                End If
            Case "NotOK"
                If Language = "English" Then
                    ret &= "Setting Failed"
                Else
                    ret &= "設定失敗"
                End If
            Case "ConfusedCode"
                If Language = "English" Then
                    ' Both texts of this entry begin with ", ", so the entry reads as a tail
                    ' appended to an earlier message.
                    ret &= ", Confused Code"
                Else
                    ret &= ", 其他回傳訊息可能是雜訊導致的亂碼"
                End If
            Case "Initial Address"
                If Language = "English" Then
                    ret &= "Change the device's address. Notice:Do not put more than two device " & _
                    "in the line, or all of these device will change to the same address "
                Else
                    ret &= "變更卡機位址。注意：不可將兩台以上放在線上，" & _
                    "否則所有的卡機將會被設定成相同的位址！"
                End If
            ' The empty key has its own text, so Lang("") does not return "".
            Case ""
                If Language = "English" Then
                    ' The empty-key text also starts with ", ". When a lookup key is built from an
                    ' empty reply, the lookup yields this appended explanation instead of nothing.
                    ret &= ", No Response due to Communication is Not OK!"
                Else
                    ret &= ", 沒有訊息是由於傳輸不通導致"
                End If
            Case "ChangeAddress"
                If Language = "English" Then
                    ' The English text ends with a space and the Chinese one does not. BtnSend
                    ' appends CmbAddress.Text directly, giving for example "Change Address into
                    ' 07" or "變更卡機位址為07".
                    ret &= "Change Address into "
                Else
                    ret &= "變更卡機位址為"
                End If
            Case "MeAPHint"
                If Language = "English" Then
                    ret &= "Please Choose the address and push [Send] button."
                Else
                    ret &= "請選擇位址然後按下[發送]按鈕"
                End If
        End Select
        ' An unknown key returns "". Callers that build messages from it just get shorter text,
        ' with no error.
        Return ret
    End Function

    ''' <summary>
    ''' Shared by four combos, but only the address is used. "07" gives "&lt;06&gt;NW07" in the
    ''' hidden txtChar, and send passes that through GetCommand. Only a list selection updates it;
    ''' text typed into CmbAddress does not.
    ''' </summary>
    Private Sub cmbCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCommand.SelectedIndexChanged, CmbAddress.SelectedIndexChanged, CmbRType.SelectedIndexChanged, CmbDigits.SelectedIndexChanged
        Dim tAddress As String
        Try
            '取得'地址回來的值
            tAddress = CmbAddress.Text
            ' With no address, txtChar keeps its previous command.
            If tAddress = "" Then Exit Sub
            ' Each time it runs, this line replaces the whole of txtChar rather than editing it.
            ' Any earlier text in txtChar is overwritten.
            txtChar.Text = "<06>NW" & tAddress
        Catch ex As Exception
            ' If reading the combo or writing txtChar throws, the message is shown and txtChar
            ' keeps its previous value.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LB.Items.Clear()
    End Sub

    '發送
    Private Sub BtnSend_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSend.Click
        '送出
        Dim tmp As String

        '可以送指令
        Try
            ' Clearing before the send makes Timer1_Tick judge only the reply to this command.
            BufferData = ""
            ' GetCommand turns the text in txtChar into the string that is written to the serial
            ' port or sent over TCP. If no address was ever chosen, this is whatever txtChar
            ' already held.
            tmp = GetCommand(txtChar.Text)
            '清除Buffer
            BufferData = ""
            ' ResponseMsg is read before anything is sent, so txtMsg shows its value from that
            ' moment, not this command's reply.
            txtMsg.Text = ResponseMsg

            ' The address line is logged before the send. It still appears when the port write or
            ' the TCP send fails and the Catch below runs.
            AddLB(Lang("ChangeAddress") & CmbAddress.Text)
            ' CommMode must equal "Comport" exactly. Any other value, including "", takes the TCP
            ' branch.
            If CommMode = "Comport" Then
                '---判斷設定地址與RS232的值---'
                SPort.ReadTimeout = 1000
                ' The string is encoded with SPort.Encoding, which is ASCII by default. The reply
                ' is judged later by Timer1_Tick, and that cannot run until the 1 s sleep on the
                ' UI thread ends.
                SPort.Write(tmp)
                '只要設定的值大於0就會有回應
                Thread.Sleep(1000)
            Else
                ' IP
                TCP.SendTimeout = 1000
                ' Over TCP the reply is logged as received and is not checked against the expected
                ' text.
                If SendCommand(tmp) = True Then
                    ' The reply is read and logged only when SendCommand returns True. On False,
                    ' the address line above is the only log entry for this click.
                    AddLB("[Input]----" & GetData())
                End If


            End If

        Catch ex As Exception
            ' Any failure, such as a closed port or a dropped socket, ends in this message box.
            ' BufferData has already been cleared, so it no longer holds data from before the
            ' send.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every entry from LB. The connection, BufferData and txtChar are left as they are.
    ''' </summary>
    Private Sub BtnClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        LB.Items.Clear()
    End Sub

End Class
