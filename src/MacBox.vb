''' <summary>
''' A six-box hexadecimal entry control for a MAC address, with one two-character field per byte.
''' Key handlers filter the input, move focus between the boxes and forward each key to the host
''' with a Nothing sender. Text changes and focus loss call MAC_Validation, which joins the six
''' fields with colons, parses each part as a hex byte and, if all six parse, writes the parts back
''' and raises MACBoxAddressModified. The _WritingFields flag stops that write-back from starting
''' validation again, and the MAC_Address setter runs the same routine on a supplied string.
''' </summary>
Public Class MacBox
#Region "MAC Address Modify Event for Form Control Loading MAC"
    ''' <summary>
    ''' Raised with the address as it was validated, not upper-cased, before _MACAddress is updated,
    ''' so handlers that read MAC_Address here still get the previous value.
    ''' </summary>
    Public Event MACBoxAddressModified(ByVal NewMACAddress As String)
    ''' <summary>
    ''' Carries the field's position in fields (0 to 5), not the TextBox itself.
    ''' </summary>
    Public Event MACBoxFieldModified(ByVal FieldIndex As Byte)
    Public Event MACBoxKeyEvent As KeyEventHandler
    Public Event MACBoxKeyPress As KeyPressEventHandler
    Public Event MACBoxKeyUp As KeyEventHandler
#End Region

#Region "List of Text Boxes Index Reference"
    ''' <summary>
    ''' Order matters: index 0 is t_a through index 5 for t_f, and every handler uses IndexOf on
    ''' this list to find the previous or next box.
    ''' </summary>
    Dim fields As New List(Of TextBox)
#End Region
#Region "Variables"
    Dim _MACAddress As String = "00:1c:a2:bc:06:84"

    Dim _ValidMAC As Boolean = True
    ''' <summary>
    ''' True only while ValidMACMaskSet writes the fields, so the TextChanged calls it causes skip
    ''' validation.
    ''' </summary>
    Dim _WritingFields As Boolean
    Dim _BytesBorders As Boolean = True
    Dim _BytesInterpunction As Boolean = True
#End Region
#Region "Properties"
    Public ReadOnly Property ValidMAC() As Boolean
        Get
            Return _ValidMAC
        End Get
    End Property
    Public Property MAC_Address() As String
        Get
            ' Returns "ERR" whenever the most recent validation failed, even if _MACAddress still
            ' holds an older valid value.
            If _ValidMAC Then Return _MACAddress.ToUpper Else Return "ERR"
        End Get
        Set(ByVal value As String)
            ' The value is stored only through MAC_Validation, which also writes it into the six
            ' boxes; an invalid string leaves _ValidMAC False, so later reads return "ERR".
            If Not MAC_Validation(value) Then Throw New Exception("debug Invalid MAC Address")
        End Set
    End Property
    Public Property BytesBorders() As Boolean
        Get
            Return _BytesBorders
        End Get
        Set(ByVal value As Boolean)
            ' Needs the six boxes already in fields, so it only works after the constructor has run.
            If value Then
                For Xt As Byte = 0 To 5
                    fields(Xt).BorderStyle = BorderStyle.Fixed3D
                Next
                _BytesBorders = True
            Else
                For Xt As Byte = 0 To 5
                    fields(Xt).BorderStyle = BorderStyle.None
                Next
                _BytesBorders = False
            End If
        End Set
    End Property
    Public Property BytesInterpunction() As Boolean
        Get
            Return _BytesInterpunction
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Label1.Visible = True
                Label2.Visible = True
                Label3.Visible = True
                Label4.Visible = True
                Label5.Visible = True
                _BytesInterpunction = True
            Else
                Label1.Visible = False
                Label2.Visible = False
                Label3.Visible = False
                Label4.Visible = False
                Label5.Visible = False
                _BytesInterpunction = False
            End If
        End Set
    End Property
#End Region
#Region "Form Control Standard Method"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        fields.Add(t_a)
        fields.Add(t_b)
        fields.Add(t_c)
        fields.Add(t_d)
        fields.Add(t_e)
        fields.Add(t_f)
    End Sub
#End Region

    Private Sub t_ix_keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_a.KeyUp, _
        t_b.KeyUp, t_c.KeyUp, t_d.KeyUp, t_e.KeyUp, t_f.KeyUp
        Dim calledby As TextBox = DirectCast(sender, TextBox)
        ' A second character in any field but the last moves focus to the next field.
        Select Case e.KeyValue
            Case Keys.D0 To Keys.D9, Keys.A To Keys.F, Keys.NumPad0 To Keys.NumPad9
                ' Runs on KeyUp, after the character is in the box, so typing "1C" into t_b (index
                ' 1) moves focus to t_c, while index 5 keeps focus.
                If calledby.Text.Length = 2 And fields.IndexOf(calledby) < 5 Then fields(fields.IndexOf(calledby) + 1).Select()
            Case Else
        End Select

        RaiseEvent MACBoxKeyUp(Nothing, e)
    End Sub

    Private Sub t_ix_keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_a.KeyDown, _
        t_b.KeyDown, t_c.KeyDown, t_d.KeyDown, t_e.KeyDown, t_f.KeyDown

        Dim calledby As TextBox = DirectCast(sender, TextBox)
        Select Case e.KeyValue
            Case Keys.Back, Keys.Delete
                ' Backspace or Delete in an empty box other than t_a jumps to the previous box,
                ' and the key is suppressed rather than applied there.
                If fields.IndexOf(calledby) > 0 And calledby.Text.Length = 0 Then fields(fields.IndexOf(calledby) - 1).Select() : e.SuppressKeyPress = True
            ' Separator keys are never typed; they only advance to the next box, or do nothing in
            ' t_f.
            Case Keys.Decimal, Keys.OemPeriod, Keys.Space 'next field
                If fields.IndexOf(calledby) < 5 Then fields(fields.IndexOf(calledby) + 1).Select()
                e.SuppressKeyPress = True
            Case Else
                Select Case e.KeyValue
                    ' Only digits, keypad digits, A–F, Home, End and the arrows get through; every
                    ' other key is suppressed.
                    Case Keys.NumPad0 To Keys.NumPad9, Keys.D0 To Keys.D9, Keys.End To Keys.Down, Keys.A To Keys.F
                    Case Else
                        e.SuppressKeyPress = True
                End Select

        End Select

        RaiseEvent MACBoxKeyEvent(Nothing, e)
    End Sub

    Private Sub t_ix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_a.TextChanged, t_b.TextChanged, t_c.TextChanged, t_d.TextChanged, _
        t_e.TextChanged, t_f.TextChanged
        Dim calledby As TextBox = DirectCast(sender, TextBox)
        ' Parses the text as hex, so only three or more digits can exceed 255; for example, "100"
        ' gives 256 and turns the box salmon.
        If Val("&H" & calledby.Text) > 255 Then
            calledby.BackColor = Drawing.Color.LightSalmon
        Else
            calledby.BackColor = Color.White
        End If

        RaiseEvent MACBoxFieldModified(fields.IndexOf(calledby))

        Try
            ' Exceptions from validation or from host handlers of its events are swallowed here,
            ' so typing never raises an error.
            If Not _WritingFields Then MAC_Validation()
        Catch
        End Try
    End Sub

    Private Sub t_ix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_a.LostFocus, t_b.LostFocus, t_c.LostFocus, t_d.LostFocus, t_e.LostFocus, t_f.LostFocus
        Dim Calledby As TextBox = DirectCast(sender, TextBox)
        ' An empty box is marked when it loses focus, because the address cannot be valid with a
        ' blank part.
        If Calledby.Text.Length = 0 Then
            Calledby.BackColor = Drawing.Color.LightSalmon
        Else
            Calledby.BackColor = Color.White
        End If
        MAC_Validation()
    End Sub
    Private Function MAC_Validation(Optional MAC As String = "") As Boolean
        Dim result As String
        ' An empty argument means the fields are read; for example, six empty boxes give ":::::",
        ' whose empty parts fail to parse.
        If MAC = "" Then
            result = fields(0).Text & ":" & fields(1).Text & ":" & fields(2).Text & ":" & fields(3).Text & ":" & fields(4).Text & ":" & fields(5).Text
        Else
            result = MAC
        End If

        ' More than six parts is invalid; fewer, an empty part or a non-hex part throws inside the
        ' loop and marks the address invalid. For example, "00:1C:A2:BC:06:84" parses to bytes 0x00
        ' through 0x84.
        Dim mac_bytes() As String = result.ToUpper.Split(":"c)
        Dim Validation As Boolean = (mac_bytes.Length = 6)
        Try
            For i As Byte = 0 To 5
                System.Convert.ToByte(mac_bytes(i), 16)
            Next
        Catch ex As Exception
            Validation = False
        End Try
        ' The write-back comes before the event, so the boxes already show the validated parts
        ' when MACBoxAddressModified fires.
        If Validation Then
            _ValidMAC = True
            ValidMACMaskSet(result)
            RaiseEvent MACBoxAddressModified(result)
            _MACAddress = result
            Return True
        Else
            _ValidMAC = False
            Return False
        End If
    End Function
    Private Sub ValidMACMaskSet(ByVal MACAddress As String)
        ' Called only after validation, so the split always yields at least six parts.
        Dim MACParts() As String = MACAddress.Split(":"c)
        _WritingFields = True
        For j As Byte = 0 To 5
            fields(j).Text = MACParts(j)
        Next
        _WritingFields = False
    End Sub

    Private Sub t_ix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles t_a.KeyPress, _
        t_b.KeyPress, t_c.KeyPress, t_d.KeyPress, t_e.KeyPress, t_f.KeyPress
        ' The sender is replaced with Nothing, so host handlers cannot tell which box got the key.
        RaiseEvent MACBoxKeyPress(Nothing, e)
    End Sub
End Class
