''' <summary>
''' Checks MacBox through the HostedBox harness, whose six text fields each hold one part of the
''' address. The constructor records every reported address and every reported field index, and each
''' test drives the box through MAC_Address or by typing keys, then checks the fields, focus,
''' colours, ValidMAC and the reported values. Lowercase text that is set is expected to read back
''' in capitals, and bad text throws and reads "ERR". Typing moves on after two characters or a
''' separator and stops at the last field, while Backspace or Delete in an empty field moves back.
''' </summary>
Public Class MacBoxTests
    Inherits HostedBox(Of MacBox)

    Private ReadOnly addresses As New List(Of String)
    Private ReadOnly modifiedFields As New List(Of Byte)

    Public Sub New()
        MyBase.New("t_a", "t_b", "t_c", "t_d", "t_e", "t_f")
        AddHandler box.MACBoxAddressModified, Sub(address) addresses.Add(address)
        AddHandler box.MACBoxFieldModified, Sub(index) modifiedFields.Add(index)
    End Sub

    <Fact>
    Public Sub SettingAMacShowsItsPartsAndReadsItInCapitals()
        box.MAC_Address = "00:1c:a2:bc:06:84"

        Assert.Equal({"00", "1C", "A2", "BC", "06", "84"}, fields.Select(Function(f) f.Text.ToUpper()))
        Assert.Equal({"00:1c:a2:bc:06:84"}, addresses)
        Assert.True(box.ValidMAC)
        Assert.Equal("00:1C:A2:BC:06:84", box.MAC_Address)

        box.MAC_Address = ""
        Assert.Equal("00:1C:A2:BC:06:84", box.MAC_Address)
    End Sub

    <Fact>
    Public Sub SettingABadMacThrowsAndReadsErr()
        ' The bad values have five parts, an empty part and a non-hex digit.
        For Each bad In {"00:1c:a2:bc:06", "00::a2:bc:06:84", "00:1c:a2:bc:06:G4"}
            ' Restored before each bad value so every failure starts from a valid address.
            box.MAC_Address = "00:1c:a2:bc:06:84"
            Assert.ThrowsAny(Of Exception)(Sub() box.MAC_Address = bad)
            Assert.False(box.ValidMAC)
            Assert.Equal("ERR", box.MAC_Address)
        Next
    End Sub

    <Fact>
    Public Sub TypingAMacMovesOnAtTheSecondCharacterButNotPastTheLast()
        For Each field In fields
            field.Text = ""
        Next
        modifiedFields.Clear()

        Type(fields(0), "0A")
        Assert.Same(fields(1), Focused)
        Type(fields(1), "1B")
        Type(fields(2), "2")
        Press(fields(2), Keys.OemPeriod, "."c)
        Type(fields(3), "3")
        Press(fields(3), Keys.Decimal, "."c)
        Type(fields(4), "4")
        Press(fields(4), Keys.Space, " "c)
        Type(fields(5), "5F")

        Assert.Same(fields(5), Focused)
        Assert.Equal({"0A", "1B", "2", "3", "4", "5F"}, fields.Select(Function(f) f.Text))
        ' One index per character typed and none for the separators: 0A and 1B give two each, 2, 3
        ' and 4 give one each, and 5F gives two.
        Assert.Equal(New Byte() {0, 0, 1, 1, 2, 3, 4, 5, 5}, modifiedFields)
        Assert.True(box.ValidMAC)
        ' Short parts are read as typed, not padded to two digits.
        Assert.Equal("0A:1B:2:3:4:5F", box.MAC_Address)
    End Sub

    <Fact>
    Public Sub BackspaceMovesBackOtherKeysAreSwallowedAndAnEmptyFieldLeftTurnsLightSalmon()
        fields(3).Text = ""
        fields(3).Select()
        Press(fields(3), Keys.G, "G"c)
        Assert.Equal("", fields(3).Text)
        ' G is not a hex digit, so it is swallowed, leaving the field empty and the address
        ' invalid.
        Assert.False(box.ValidMAC)

        Press(fields(3), Keys.Back, ChrW(8))
        Assert.Same(fields(2), Focused)
        Assert.Equal("", fields(3).Text)
        ' A field left empty turns LightSalmon once Backspace takes focus away.
        Assert.Equal(Color.LightSalmon, fields(3).BackColor)

        fields(4).Text = ""
        fields(4).Select()
        Press(fields(4), Keys.Delete)
        Assert.Same(fields(3), Focused)
    End Sub

    <Fact>
    Public Sub KeysOfEveryFieldAreHandedOnWithNoSender()
        Dim seen As New List(Of String)
        AddHandler box.MACBoxKeyEvent, Sub(sender, e) seen.Add($"down {e.KeyCode} {sender Is Nothing}")
        AddHandler box.MACBoxKeyPress, Sub(sender, e) seen.Add($"press {e.KeyChar} {sender Is Nothing}")
        AddHandler box.MACBoxKeyUp, Sub(sender, e) seen.Add($"up {e.KeyCode} {sender Is Nothing}")

        For Each field In fields
            field.Text = ""
            Type(field, "C")
        Next

        ' Six fields give eighteen entries; Type takes the key code from the character's own code,
        ' so C gives Keys.C.
        Assert.Equal(Enumerable.Repeat({"down C True", "press C True", "up C True"}, 6).SelectMany(Function(keys) keys), seen)
    End Sub
End Class
