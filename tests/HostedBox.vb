''' <summary>
''' Hosts a control on a shown form and types keys into its fields through their own key events,
''' in the order Windows Forms raises them.
''' </summary>
Public MustInherit Class HostedBox(Of T As {UserControl, New})
    Implements IDisposable

    Protected ReadOnly host As New Form
    Protected ReadOnly box As New T
    Protected ReadOnly fields As TextBox()

    Protected Sub New(ParamArray names As String())
        host.Controls.Add(box)
        host.Show()
        host.Activate()
        Application.DoEvents()
        fields = names.Select(Function(name) CType(box.Controls(name), TextBox)).ToArray()
    End Sub

    ''' <summary>
    ''' KeyDown; unless it is suppressed, KeyPress and the character into the field; then KeyUp.
    ''' </summary>
    Protected Sub Press(field As TextBox, key As Keys, Optional character As Char = Nothing)
        Dim down As New KeyEventArgs(key)
        Raise(field, "OnKeyDown", down)
        If Not down.SuppressKeyPress AndAlso character <> Nothing Then
            Dim press As New KeyPressEventArgs(character)
            Raise(field, "OnKeyPress", press)
            If Not press.Handled Then field.SelectedText = character
        End If
        Raise(field, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    ''' <summary>Types digits and letters, each on the key of its own code.</summary>
    Protected Sub Type(field As TextBox, text As String)
        For Each character As Char In text
            Press(field, CType(AscW(Char.ToUpper(character)), Keys), character)
        Next
    End Sub

    Private Shared Sub Raise(field As TextBox, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(field, {e})
    End Sub

    Protected ReadOnly Property Focused As Control
        Get
            Return box.ActiveControl
        End Get
    End Property

    <Fact>
    Public Sub BordersAndInterpunctionCanBeHidden()
        Dim control As Object = box
        Dim marks = box.Controls.OfType(Of Label)()

        control.BytesBorders = False
        control.BytesInterpunction = False
        Assert.All(fields, Sub(f) Assert.Equal(BorderStyle.None, f.BorderStyle))
        Assert.All(marks, Sub(mark) Assert.False(mark.Visible))

        control.BytesBorders = True
        control.BytesInterpunction = True
        Assert.All(fields, Sub(f) Assert.Equal(BorderStyle.Fixed3D, f.BorderStyle))
        Assert.Equal(fields.Length - 1, marks.Count(Function(mark) mark.Visible))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub
End Class
