''' <summary>The jobs of the form, each clicked through locky's own handlers against the stand-in encoder.</summary>
Public Class LockyTests
    Inherits FormTest

    Private Const DoorCard As String = "0A1B2C3D4E 0 1A2B3 010203 202612181300 202612191200 1 0 0"

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    Private Declare Function creat Lib "libc" (ByVal path As String, ByVal mode As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    <Test>
    Public Sub StartShowsTheDefaults()
        Assert.AreEqual(Date.Today.AddDays(1), CType(Field("DateTimePicker1"), DateTimePicker).Value.Date)
        Assert.AreEqual("12:00", CType(Field("DateTimePicker2"), DateTimePicker).Value.ToString("HH:mm"))
        Assert.AreEqual({"0", "0", "010203", "0", "USB001"},
                        {Field("TextBox1").Text, Field("TextBox2").Text, Field("TextBox3").Text, Field("TextBox4").Text, Field("ComboBox1").Text})
    End Sub

    <Test>
    Public Sub ExitClosesTheWindows()
        Click("Button7")
        Assert.AreEqual(0, Application.OpenForms.Count)
        ' Takes the quit message that Exit posts, as the program's own message loop would.
        Application.Run()
    End Sub

    <Test>
    Public Sub BeepsOnTheChosenChannel()
        Lay(2, "")
        CType(Field("ComboBox1"), ComboBox).SelectedIndex = 1
        Dim log = Path.Combine(Dir, "stderr")
        Dim saved = dup(2), fd = creat(log, &O644)
        dup2(fd, 2)
        close(fd)
        Click("Button1")
        dup2(saved, 2)
        close(saved)
        StringAssert.Contains("USB002 beeps, sc 30", File.ReadAllText(log))
    End Sub

    <Test>
    Public Sub ReadsTheHotelCode()
        Lay(1, DoorCard)
        StringAssert.Contains("107187", Click("Button2"))
        Assert.AreEqual("107187", Field("TextBox1").Text)
    End Sub

    <Test>
    Public Sub ReadingTheHotelCodeOfABlankCardFails()
        Lay(1, "0A1B2C3D4E")
        StringAssert.Contains("获得酒店标识失败，请必须放一张现场能够开门的卡读取，返回值：-4", Click("Button2"))
        Assert.AreEqual("0", Field("TextBox1").Text)
    End Sub

    <Test>
    Public Sub IssuesAGuestCard()
        Lay(1, "0A1B2C3D4E")
        Field("TextBox1").Text = "107187"
        Field("TextBox2").Text = "15"
        StringAssert.EndsWith("卡流水号：0A1B2C3D4E", Click("Button3"))
        Assert.AreEqual("16", Field("TextBox2").Text)
        StringAssert.StartsWith("0A1B2C3D4E 0 1A2B3 010203 ", Card(1))
        StringAssert.EndsWith(" " & Date.Today.AddDays(1).ToString("yyyyMMdd") & "1200 1 15 0", Card(1))
        Dim fields = Card(1).Split(" "c)
        Assert.AreEqual("0A1B2C3D4E1A2B3010203" & fields(4) & fields(5) & "1F00", Field("TextBox5").Text)
    End Sub

    <TestCase("Button3", "0")>
    <TestCase("Button3", "12345")>
    <TestCase("Button4", "12345")>
    <TestCase("Button5", "12345")>
    <TestCase("Button3", "1A2B3")>
    <TestCase("Button4", "1A2B3")>
    <TestCase("Button5", "1A2B3")>
    Public Sub AHotelCodeUnder65536OrNotInDecimalIsRefusedBeforeTheCardIsTouched(button As String, code As String)
        Lay(1, DoorCard)
        Field("TextBox1").Text = code
        Assert.AreEqual("酒店标识不对，请在本画面操作第二步", Click(button))
        Assert.AreEqual(DoorCard, Card(1))
    End Sub

    <TestCase("TextBox3", "0102", "锁号必须6位")>
    <TestCase("TextBox4", "", "发卡流水号和屏蔽前卡标志必须是数字")>
    <TestCase("TextBox2", "1x", "发卡流水号和屏蔽前卡标志必须是数字")>
    Public Sub IssuingRefusesWhatCannotGoOnTheCard(box As String, value As String, says As String)
        Lay(1, "0A1B2C3D4E")
        Field("TextBox1").Text = "107187"
        Field(box).Text = value
        StringAssert.StartsWith(says, Click("Button3"))
        Assert.AreEqual("0A1B2C3D4E", Card(1))
    End Sub

    <Test>
    Public Sub ReadsBackTheIssuedGuestCard()
        Lay(1, "0A1B2C3D4E")
        Field("TextBox1").Text = "107187"
        Click("Button3")
        Dim issued = Date.ParseExact(Card(1).Split(" "c)(4), "yyyyMMddHHmm", Nothing)
        Dim shown = Click("Button4")
        For Each line In {"卡流水号:0A1B2C3D4E", "锁    号:010203", "发卡时间:" & issued.ToString("yyyy-MM-dd HH:mm"),
                          "到期时间:" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 12:00", "是否开反锁:1"}
            StringAssert.Contains(line & vbCr, shown)
        Next
        Assert.AreEqual(Card(1), Field("TextBox5").Text)
    End Sub

    <TestCase(Nothing, "没有检测到发卡器,返回值：-5")>
    <TestCase("", "没有读到有效卡片；返回值：-2")>
    <TestCase("0A1B2C3D4E 0 1A2B4 010203 202612181300 202612191200 1 0 0", "卡非本酒店卡，或许酒店标识没有匹配,请用能够开门的卡点击第2步按钮获得数据；返回值：-3")>
    <TestCase("0A1B2C3D4E", "空白卡或者已经注销的卡片,返回值：-4")>
    <TestCase("0A1B2C3D4E 3 1A2B3", "不是客人卡，而是其他卡类型；返回值：3")>
    Public Sub ReadingAGuestCardSaysWhyItCannot(card As String, says As String)
        If card IsNot Nothing Then Lay(1, card)
        Field("TextBox1").Text = "107187"
        Assert.AreEqual(says, Click("Button4"))
    End Sub

    <Test>
    Public Sub ErasesTheCard()
        Lay(1, DoorCard)
        Field("TextBox1").Text = "107187"
        Assert.AreEqual("注销成功！", Click("Button5"))
        Assert.AreEqual(DoorCard, Field("TextBox5").Text)
        Assert.AreEqual("0A1B2C3D4E", Card(1))
        StringAssert.EndsWith("返回值：-4", Click("Button4"))
    End Sub

    <Test>
    Public Sub ErasingACardOfAnotherHotelFails()
        Lay(1, DoorCard)
        Field("TextBox1").Text = "107188"
        Assert.AreEqual("注销失败，返回值：-3", Click("Button5"))
        Assert.AreEqual(DoorCard, Card(1))
    End Sub

    <TestCase("0A1B2C3D4E", "T5557 GUID :  0A1B2C3D4E")>
    <TestCase("", "GetID Fails!")>
    Public Sub ReadsTheFixedID(card As String, says As String)
        Lay(1, card)
        Assert.AreEqual(says, Click("Button6"))
    End Sub

    <Test>
    Public Sub SerialsOnUSB002AreEightLong()
        Lay(2, "0A1B2C3D4E")
        CType(Field("ComboBox1"), ComboBox).SelectedIndex = 1
        Field("TextBox1").Text = "107187"
        StringAssert.EndsWith("卡流水号：1B2C3D4E", Click("Button3"))
        StringAssert.Contains("卡流水号:1B2C3D4E" & vbCr, Click("Button4"))
    End Sub
End Class
