' A Windows form drives a card encoder through functions of a native library, with one button per
' action: beep, read the hotel ID, read a T5557 card ID, write a guest card, erase a card and read
' a guest card. Each handler turns the ComboBox1 index into the usbflag argument, calls one native
' function and treats a return of 0 as success. The hotel ID that Button2 puts into TextBox1 is
' needed by the write, erase and read handlers. Those handlers reject it unless it has at least
' five characters and a value of at least 65536.
Imports System.Text
Public Class locky
    ''' <summary>
    ''' Each StringBuilder argument is an output buffer that the native function fills. Declare
    ''' passes String and StringBuilder as ANSI text by default.
    ''' </summary>
    Declare Function GetGuestCardinfovy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal dlscoid As Integer, ByVal carddata As StringBuilder, ByVal lockinfo As StringBuilder) As Integer

    Declare Function Getcoidvy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal Coid As StringBuilder) As Integer

    Declare Function writeguestcardvy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal dlsCoID As Integer, ByVal cardno As Integer, ByVal dai As Integer, ByVal llock As Byte, ByVal etime As String, ByVal lockid As String, ByVal carddata As StringBuilder) As Integer

    Declare Function CardErasevy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal dlsCoID As Integer, ByVal carddata As StringBuilder) As Integer

    Declare Function Buzzervy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal sc As Integer) As Integer

    Declare Function ReadCardID_T5557vy Lib "VKYMRF.dll" (ByVal usbflag As Integer, ByVal guid As StringBuilder) As Integer
    ''' <summary>
    ''' Holds the native return codes for Button3, Button5 and Button4. Button2 and Button6 declare
    ''' a local st that hides this field.
    ''' </summary>
    Dim st As Integer
    Private Sub locky_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The expiry defaults to tomorrow's date from DateTimePicker1 and noon from
        ' DateTimePicker2. Only DateTimePicker2's hours and minutes are used later, so the date it
        ' gets here does not matter.
        Me.DateTimePicker1.Value = System.DateTime.Now.AddDays(1)
        Me.DateTimePicker2.Value = System.Convert.ToDateTime("12:00:00")
        Me.TextBox1.Text = "0"
        Me.TextBox2.Text = "0"
        Me.TextBox3.Text = "010203"
        Me.TextBox4.Text = "0"
        Me.ComboBox1.TabIndex = 0
        Me.ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim usbflag As Integer
        ' Maps list index 0 to usbflag 1 and index 1 to usbflag 2. Button3 and Button4 then read a
        ' 10-character or an 8-character serial depending on this value.
        usbflag = Me.ComboBox1.SelectedIndex + 1
        Buzzervy(usbflag, 30)

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Application.Exit()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim coid As Integer
        Dim st As Integer
        Dim usbflag As Integer
        Dim dlsbuffer As New StringBuilder()
        Dim str1 As String
        usbflag = Me.ComboBox1.SelectedIndex + 1
        st = Getcoidvy(usbflag, dlsbuffer)
        If st = 0 Then
            str1 = dlsbuffer.ToString
            ' The library returns the ID as hex text, which is shown and stored in decimal. For
            ' example, "1A2B3" becomes 107187.
            coid = Convert.ToInt32(str1, 16)
            str1 = coid.ToString()
            Me.TextBox1.Text = str1
            MsgBox("酒店标识 coid :  " & str1)
        Else
            MessageBox.Show("获得酒店标识失败，请必须放一张现场能够开门的卡读取，返回值：" & st.ToString())
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim str1 As String
        Dim st As Integer
        Dim usbflag As Integer
        Dim dlsbuffer As New StringBuilder()
        usbflag = Me.ComboBox1.SelectedIndex + 1
        st = ReadCardID_T5557vy(usbflag, dlsbuffer)
        If (st = 0) Then
            str1 = dlsbuffer.ToString
            MsgBox("T5557 GUID :  " & str1)
        Else
            MessageBox.Show("GetID Fails!")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim usbflag As Integer
        Dim dlsCoID As Integer
        Dim cardno As Integer
        Dim dai As Integer
        Dim buffer As New StringBuilder(128)
        Dim str1 As String
        Dim etime As String
        Dim lock As String
        Dim llock As Integer
        Dim cardchuliu As String
        Dim cdai As String
        Dim cdlscoid As String
        usbflag = Me.ComboBox1.SelectedIndex + 1
        cardchuliu = Me.TextBox2.Text
        cdai = Me.TextBox4.Text
        lock = Me.TextBox3.Text
        cdlscoid = Me.TextBox1.Text
        ' Builds a 10-digit yyMMddHHmm expiry string from two pickers: the date comes from
        ' DateTimePicker1 and the time comes from DateTimePicker2.
        etime = Me.DateTimePicker1.Value.ToString("yyMMdd") + Me.DateTimePicker2.Value.ToString("HHmm")
        If Not Integer.TryParse(cdai, dai) OrElse Not Integer.TryParse(cardchuliu, cardno) Then
            MessageBox.Show("发卡流水号和屏蔽前卡标志必须是数字")
            Exit Sub
        End If
        If cdlscoid.Length < 5 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        ' If parsing fails, dlsCoID stays 0, so the next check rejects the input.
        Integer.TryParse(cdlscoid, dlsCoID)
        If dlsCoID < 65536 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        ' Set to 1 only when RadioButton1 is checked. The value is narrowed to the Byte parameter
        ' when it is passed.
        llock = 0
        If RadioButton1.Checked = True Then
            llock = 1
        End If
        ' Only the length is checked here, so non-digit characters still reach the library.
        If lock.Length <> 6 Then
            MessageBox.Show("锁号必须6位，并且是数字形式，一般可以在门锁软件中导出或者查询到锁号信息" + vbLf + "锁号由楼栋号2位+楼层号2位+房间号2位组成" + vbLf + "注意：锁号不是门牌号")
            Exit Sub
        End If

        ' Mod keeps cardno in 0–15 and dai in 0–255 for non-negative input. For example, 17
        ' becomes 1 and 300 becomes 44. VB's Mod keeps the sign, so negative values stay negative.
        st = writeguestcardvy(usbflag, dlsCoID, cardno Mod 16, dai Mod 256, llock, etime, lock, buffer)
        If st = 0 Then
            str1 = buffer.ToString()
            TextBox5.Text = str1
            ' The serial is the first 10 characters when usbflag is 1 and the first 8 when it is
            ' 2. For any other value, the message shows the unchanged TextBox2 text.
            If usbflag = 1 Then
                cardchuliu = str1.Substring(0, 10)
            End If
            If usbflag = 2 Then
                cardchuliu = str1.Substring(0, 8)
            End If
            ' Increments the unreduced number, so after 15 the box shows 16, which is written as 0
            ' next time.
            Me.TextBox2.Text = (cardno + 1).ToString()
            MessageBox.Show("发卡成功！ " & vbCr & " 卡流水号：" & cardchuliu)
        Else
            MessageBox.Show("发卡失败，返回值：" & st.ToString())
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim usbflag As Integer
        Dim dlsCoID As Integer
        Dim buffer As New StringBuilder(128)
        Dim str1 As String
        Dim cdlscoid As String
        usbflag = Me.ComboBox1.SelectedIndex + 1
        cdlscoid = Me.TextBox1.Text
        If cdlscoid.Length < 5 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        Integer.TryParse(cdlscoid, dlsCoID)
        If dlsCoID < 65536 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        ' Uses the same hotel ID checks as issuing. The filled buffer is shown in TextBox5.
        st = CardErasevy(usbflag, dlsCoID, buffer)
        If st = 0 Then
            str1 = buffer.ToString()
            TextBox5.Text = str1
            MessageBox.Show("注销成功！")
        Else
            MessageBox.Show("注销失败，返回值：" & st.ToString())
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim usbflag As Integer
        Dim dlsCoID As Integer
        Dim buffer As New StringBuilder(128)
        Dim infobuff As New StringBuilder(128)
        Dim llock, buf, lockid, sta, etime, str, chuliu As String
        Dim cdlscoid As String
        usbflag = Me.ComboBox1.SelectedIndex + 1
        cdlscoid = Me.TextBox1.Text
        If cdlscoid.Length < 5 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        Integer.TryParse(cdlscoid, dlsCoID)
        If dlsCoID < 65536 Then
            MessageBox.Show("酒店标识不对，请在本画面操作第二步")
            Exit Sub
        End If
        st = GetGuestCardinfovy(usbflag, dlsCoID, buffer, infobuff)
        If st = 0 Then
            buf = buffer.ToString()
            str = infobuff.ToString()

            Me.TextBox5.Text = buf
            If usbflag = 1 Then
                chuliu = str.Substring(32, 10)
            Else
                chuliu = str.Substring(32, 8)
            End If
            ' infobuff is read at fixed positions: 0–5 lock ID, 6–17 issue time and 18–29 expiry
            ' (each as 4-digit year, month, day, hour and minute), 30 the llock flag, and from 32
            ' the serial.
            lockid = str.Substring(0, 6)
            sta = str.Substring(6, 4) + "-" + str.Substring(10, 2) + "-" + str.Substring(12, 2) + " " + str.Substring(14, 2) + ":" + str.Substring(16, 2)
            etime = str.Substring(18, 4) + "-" + str.Substring(22, 2) + "-" + str.Substring(24, 2) + " " + str.Substring(26, 2) + ":" + str.Substring(28, 2)
            llock = str.Substring(30, 1)
            MessageBox.Show("卡数据：" & str & vbCr & "卡流水号:" & chuliu & vbCr & "锁    号:" & lockid & vbCr & "发卡时间:" & sta & vbCr & "到期时间:" & etime & vbCr & "是否开反锁:" & llock & vbCr)

        ElseIf st = -2 Then
            MessageBox.Show("没有读到有效卡片；返回值：" & st.ToString())
        ElseIf st = -3 Then
            MessageBox.Show("卡非本酒店卡，或许酒店标识没有匹配,请用能够开门的卡点击第2步按钮获得数据；返回值：" & st.ToString())
        ElseIf st = -4 Then
            MessageBox.Show("空白卡或者已经注销的卡片,返回值：" & st.ToString())
        ElseIf st = -5 Then
            MessageBox.Show("没有检测到发卡器,返回值：" & st.ToString())
        ElseIf st > 0 Then
            MessageBox.Show("不是客人卡，而是其他卡类型；返回值：" & st.ToString())
        End If
    End Sub

End Class
