' A user control for editing an IPv4 address in four text boxes, one per byte, that keeps the last
' address that passed a check as a dotted string. Key handlers move focus between boxes and pass
' key events on to the host with a Nothing sender. Each text change or focus loss joins the boxes
' into one string and checks it. A pass normalizes the address, writes its bytes back into the
' boxes and raises IPBoxAddressModified; a failure only clears ValidIP.
Imports System.Net


''' <summary>
''' IPv4 Address Control Box
''' </summary>
Public Class IPBox
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The list order t_a to t_d is the byte order, and a box's index here is used for focus moves
    ''' and as the FieldIndex reported by IPBoxFieldModified.
    ''' </summary>
    Private fields As New List(Of TextBox)

    ''' <summary>
    ''' Last address that passed a check, in IPAddress.ToString form; a later failed check leaves it
    ''' unchanged.
    ''' </summary>
    Private _IPAddress As String = "192.168.1.1"
    Private _ValidIP As Boolean = True
    ''' <summary>
    ''' True only while ValidIPAMaskSet writes bytes into the boxes, so the TextChanged events those
    ''' writes raise do not start another check.
    ''' </summary>
    Private _WritingFields As Boolean

    Private _BytesBorders As Boolean = True
    Private _BytesInterpunction As Boolean = True

    Public Event IPBoxAddressModified(ByVal NewIPAddress As String)
    Public Event IPBoxFieldModified(ByVal FieldIndex As Byte)
    Public Event IPBoxKeyEvent As System.Windows.Forms.KeyEventHandler
    Public Event IPBoxKeyPress As System.Windows.Forms.KeyPressEventHandler
    Public Event IPBoxKeyUp As System.Windows.Forms.KeyEventHandler

    ''' <summary>
    ''' Class control instance
    ''' </summary>
    Public Sub New()
        ' This call is required for Windows Form Designer
        InitializeComponent()
        ' Add it to IPBox Collection
        fields.Add(t_a)
        fields.Add(t_b)
        fields.Add(t_c)
        fields.Add(t_d)
    End Sub

    ''' <summary>
    ''' Indicates that address is valid
    ''' </summary>
    Public ReadOnly Property ValidIP() As Boolean
        Get
            Return Me._ValidIP
        End Get
    End Property
    ''' <summary>
    ''' Return value of IPAddress as string
    ''' </summary>
    ''' <value>IP Address</value>
    ''' <returns>IP Address or ERR</returns>
    Public Property IP_Address() As String
        Get
            If _ValidIP Then
                Return Me._IPAddress
            End If
            ' After a failed check the getter hides the previous good address that _IPAddress
            ' still holds.
            Return ("ERR")
        End Get
        Set(ByVal value As String)
            ' A successful check stores the address in its dotted form, writes its bytes into the
            ' fields and raises IPBoxAddressModified. A failure clears ValidIP, so the getter returns
            ' "ERR" until a later check passes. An empty string checks the current fields instead.
            If Not IP_Validation(value) Then Throw New System.Exception("Invalid IP Address")
        End Set
    End Property

    ''' <summary>
    ''' True if textbox bords are visibles
    ''' </summary>
    ''' <value>True or False</value>
    ''' <returns>True or False</returns>
    Public Property BytesBorders() As Boolean
        Get
            Return _BytesBorders
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Index 0 to 3 relies on the four boxes added in the constructor.
                For i As Byte = 0 To 3
                    fields(i).BorderStyle = BorderStyle.Fixed3D
                Next
                _BytesBorders = True
            Else
                For i As Byte = 0 To 3
                    fields(i).BorderStyle = BorderStyle.None
                Next

                _BytesBorders = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' True if point is visible
    ''' </summary>
    Public Property BytesInterpunction() As Boolean
        Get
            Return _BytesInterpunction
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Label1.Visible = True
                Label2.Visible = True
                Label3.Visible = True
                _BytesInterpunction = True
            Else
                Label1.Visible = False
                Label2.Visible = False
                Label3.Visible = False
                _BytesInterpunction = False

            End If

        End Set
    End Property
    Private Sub t_ix_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_c.KeyUp, t_d.KeyUp, t_b.KeyUp, t_a.KeyUp
        Dim field As TextBox = CType(sender, TextBox)
        Select Case e.KeyValue
            Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                ' A digit that fills a box to three characters moves focus forward, so typing
                ' "192" in t_a lands in t_b; the last box keeps focus.
                If field.Text.Length = 3 And fields.IndexOf(field) < 3 Then
                    fields.Item(fields.IndexOf(field) + 1).Select()
                End If
        End Select
        RaiseEvent IPBoxKeyUp(Nothing, e)
    End Sub

    Private Sub t_ix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_c.KeyDown, t_d.KeyDown, t_b.KeyDown, t_a.KeyDown
        Dim field As TextBox = CType(sender, TextBox)
        Select Case e.KeyValue
            Case Keys.Back, Keys.Delete

                ' Backspace or Delete in an empty box, other than the first, moves focus to the
                ' previous box and suppresses the key press.
                If fields.IndexOf(field) > 0 And field.Text.Length = 0 Then
                    fields.Item(fields.IndexOf(field) - 1).Select()
                    e.SuppressKeyPress = True
                End If
            Case Keys.Decimal, Keys.OemPeriod, Keys.Space
                ' Move to next textbox
                If fields.IndexOf(field) < 3 Then fields.Item(fields.IndexOf(field) + 1).Select()
                e.SuppressKeyPress = True

            ' Digits and End through Down (End, Home and the arrow keys) pass unchanged; every
            ' other key, letters included, is suppressed.
            Case Keys.NumPad0 To Keys.NumPad9, Keys.D0 To Keys.D9, Keys.End To Keys.Down
            Case Else
                e.SuppressKeyPress = True
        End Select
        RaiseEvent IPBoxKeyEvent(Nothing, e)
    End Sub

    Private Sub t_ix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_c.TextChanged, t_d.TextChanged, t_b.TextChanged, t_a.TextChanged
        Dim field As TextBox = CType(sender, TextBox)
        ' Val("") is 0 but IsNumeric("") is False, so an empty box is also marked; "300" is marked
        ' because it exceeds 255.
        If Val(field.Text) > 255 Or IsNumeric(field.Text) = False Then
            field.BackColor = Color.LightSalmon

        Else
            field.BackColor = Color.White
        End If
        RaiseEvent IPBoxFieldModified(fields.IndexOf(field))
        ' Validation writes the parsed bytes back into the fields; those writes are not checked
        ' again.
        Try
            ' Any exception from the check, including one thrown by an IPBoxAddressModified
            ' handler, is swallowed here.
            If Not _WritingFields Then IP_Validation()
        Catch
        End Try
    End Sub

    Private Sub t_ix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_c.LostFocus, t_d.LostFocus, t_b.LostFocus, t_a.LostFocus
        Dim field As TextBox = CType(sender, TextBox)
        If field.Text.Length = 0 Then
            field.BackColor = Color.LightSalmon
        Else
            field.BackColor = Color.White
        End If
        ' Unlike the TextChanged path, this call has no _WritingFields guard and no Try block.
        IP_Validation()
    End Sub
    Private Function IP_Validation(Optional ByVal IPA As String = "") As Boolean
        Dim address As System.Net.IPAddress = Nothing
        Dim s As String
        ' Si es String vacio
        If IPA = "" Then
            s = fields(0).Text & "." & fields(1).Text & "." & fields(2).Text & "." & fields(3).Text
        Else
            s = IPA
        End If

        ' The family test rejects IPv6 text such as "::1" passed through the IP_Address setter.
        If System.Net.IPAddress.TryParse(s, address) AndAlso address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
            ' ToString gives the normalized dotted form, which is what gets stored and written
            ' into the boxes.
            s = address.ToString()
            Me._ValidIP = True
            Me.ValidIPAMaskSet(s)
            ' The event is raised before _IPAddress is updated, so a handler reading IP_Address
            ' still gets the previous address and should use NewIPAddress instead.
            RaiseEvent IPBoxAddressModified(s)
            Me._IPAddress = s
            Return True
        Else
            Me._ValidIP = False
            Return False
        End If
    End Function
    Private Sub ValidIPAMaskSet(ByVal IPAddress As String)

        ' GetAddressBytes returns four bytes for an IPv4 address, in the same order as the boxes.
        Dim bytes() As Byte = System.Net.IPAddress.Parse(IPAddress).GetAddressBytes()
        _WritingFields = True
        For i As Byte = 0 To 3
            ' Only boxes whose text differs are rewritten, and their caret is put at the end.
            If fields(i).Text <> bytes(i).ToString Then
                fields(i).Text = bytes(i)
                fields(i).SelectionStart = fields(i).TextLength
            End If
        Next
        _WritingFields = False
    End Sub

    Private Sub t_ix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles t_c.KeyPress, t_d.KeyPress, t_b.KeyPress, t_a.KeyPress
        ' Forwarded with a Nothing sender, like the other key events.
        RaiseEvent IPBoxKeyPress(Nothing, e)
    End Sub
End Class
