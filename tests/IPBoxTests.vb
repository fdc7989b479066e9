<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class IPBoxTests
    Inherits HostedBox(Of IPBox)

    ''' <summary>
    ''' Each address the box reports through IPBoxAddressModified, in order; the tests read it to
    ''' check when and what the box reports.
    ''' </summary>
    Private ReadOnly addresses As New List(Of String)
    ''' <summary>
    ''' Field indices reported through IPBoxFieldModified, one entry per report.
    ''' </summary>
    Private ReadOnly modifiedFields As New List(Of Byte)

    Public Sub New()
        ' The four names become fields(0) to fields(3), left to right as the address reads;
        ' HostedBox looks each up among the box's controls and casts it to TextBox.
        MyBase.New("t_a", "t_b", "t_c", "t_d")
        AddHandler box.IPBoxAddressModified, Sub(address) addresses.Add(address)
        AddHandler box.IPBoxFieldModified, Sub(index) modifiedFields.Add(index)
    End Sub

    <Fact>
    Public Sub SettingAnAddressShowsItsBytesAndReportsIt()
        box.IP_Address = "10.0.0.5"

        Assert.Equal({"10", "0", "0", "5"}, fields.Select(Function(f) f.Text))
        ' A single set reports the address once, exactly as written.
        Assert.Equal({"10.0.0.5"}, addresses)
        Assert.True(box.ValidIP)
        Assert.Equal("10.0.0.5", box.IP_Address)

        ' An empty string is expected to leave the stored address in place rather than clear it or
        ' throw.
        box.IP_Address = ""
        Assert.Equal("10.0.0.5", box.IP_Address)
    End Sub

    <Fact>
    Public Sub SettingABadAddressThrowsAndReadsErrUntilACheckPasses()
        ' One value is out of byte range and one is not an address; each must throw, after which
        ' ValidIP is False and the getter yields "ERR" instead of the last good address.
        For Each bad In {"300.1.1.1", "abc"}
            Assert.ThrowsAny(Of Exception)(Sub() box.IP_Address = bad)
            Assert.False(box.ValidIP)
            Assert.Equal("ERR", box.IP_Address)
        Next

        ' The expected result shows the failed sets left the first three fields at 192, 168 and 1;
        ' a field edit that passes the check gives a real address again.
        fields(3).Text = "7"
        Assert.True(box.ValidIP)
        Assert.Equal("192.168.1.7", box.IP_Address)
    End Sub

    <Fact>
    Public Sub TypingAnAddressMovesOnAtTheThirdDigitButNotPastTheLast()
        For Each field In fields
            field.Text = ""
        Next
        ' Emptied after the fields are cleared so that only the typing below is recorded.
        modifiedFields.Clear()

        Type(fields(0), "172")
        Assert.Same(fields(1), Focused)
        Type(fields(1), "16")
        ' A period after only two digits moves on early; Space does the same below.
        Press(fields(1), Keys.OemPeriod, "."c)
        Type(fields(2), "0")
        Press(fields(2), Keys.Space, " "c)
        Type(fields(3), "254")

        Assert.Same(fields(3), Focused)
        Assert.Equal({"172", "16", "0", "254"}, fields.Select(Function(f) f.Text))
        ' One index per digit typed and none for the separators: 172 gives 0,0,0, 16 gives 1,1, 0
        ' gives 2, 254 gives 3,3,3.
        Assert.Equal(New Byte() {0, 0, 0, 1, 1, 2, 3, 3, 3}, modifiedFields)
        Assert.True(box.ValidIP)
        Assert.Equal("172.16.0.254", box.IP_Address)
        Assert.Equal("172.16.0.254", addresses.Last())

        fields(3).Text = ""
        ' The leading zero is dropped when the address is read, so 010 gives 10.
        Type(fields(3), "010")
        Assert.Equal("172.16.0.10", box.IP_Address)
    End Sub

    <Fact>
    Public Sub SeparatorsAndBackspaceMoveFocusAndOtherKeysAreSwallowed()
        fields(1).Text = ""
        fields(1).Select()
        Press(fields(1), Keys.X, "x"c)
        Assert.Equal("", fields(1).Text)
        Assert.Same(fields(1), Focused)

        ' Backspace in an empty field moves focus to the previous field; Delete does the same
        ' below with no character raised.
        Press(fields(1), Keys.Back, ChrW(8))
        Assert.Same(fields(0), Focused)
        Assert.Equal("", fields(1).Text)
        fields(2).Text = ""
        fields(2).Select()
        Press(fields(2), Keys.Delete)
        Assert.Same(fields(1), Focused)
        fields(2).Text = "1"

        Press(fields(2), Keys.OemPeriod, "."c)
        ' In the last field a separator neither moves focus nor enters text, so fields(3) keeps
        ' its 1.
        Press(fields(3), Keys.Decimal, "."c)
        Assert.Same(fields(3), Focused)
        Assert.Equal("1", fields(2).Text)
        Assert.Equal("1", fields(3).Text)
    End Sub

    <Fact>
    Public Sub FieldsOverTheLimitNotANumberOrLeftEmptyTurnLightSalmon()
        fields(2).Text = "300"
        Assert.Equal(Color.LightSalmon, fields(2).BackColor)
        Assert.False(box.ValidIP)
        Assert.Equal("ERR", box.IP_Address)
        fields(2).Text = "20"
        Assert.Equal(Color.White, fields(2).BackColor)
        Assert.Equal("192.168.20.1", box.IP_Address)

        fields(1).Text = "1a"
        Assert.Equal(Color.LightSalmon, fields(1).BackColor)
        fields(1).Text = "1"

        fields(0).Select()
        fields(0).Text = ""
        ' Reset so that the LightSalmon seen below can come only from focus leaving the emptied
        ' field.
        fields(0).BackColor = Color.White
        fields(1).Select()
        Assert.Equal(Color.LightSalmon, fields(0).BackColor)
        Assert.False(box.ValidIP)
    End Sub

    <Fact>
    Public Sub KeysOfEveryFieldAreHandedOnWithNoSender()
        Dim seen As New List(Of String)
        AddHandler box.IPBoxKeyEvent, Sub(sender, e) seen.Add($"down {e.KeyCode} {sender Is Nothing}")
        AddHandler box.IPBoxKeyPress, Sub(sender, e) seen.Add($"press {e.KeyChar} {sender Is Nothing}")
        AddHandler box.IPBoxKeyUp, Sub(sender, e) seen.Add($"up {e.KeyCode} {sender Is Nothing}")

        For Each field In fields
            field.Text = ""
            Type(field, "9")
        Next

        ' Each field passes on its KeyDown, KeyPress and KeyUp once, in that order, with a Nothing
        ' sender; four fields give twelve entries.
        Assert.Equal(Enumerable.Repeat({"down D9 True", "press 9 True", "up D9 True"}, 4).SelectMany(Function(keys) keys), seen)
    End Sub
End Class
