''' <summary>
''' Example host: a form with one IPBox and one MacBox; each address they report goes to standard output.
''' </summary>
Module Program
    Sub Main()
        Dim host As New Form With {.Text = "NetBoxes", .ClientSize = New Size(380, 80)}
        Dim ip As New NetBoxes.IPBox With {.Location = New Point(8, 8)}
        Dim mac As New NetBoxes.MacBox With {.Location = New Point(8, 42)}
        AddHandler ip.IPBoxAddressModified, Sub(address) Console.WriteLine("IP " & address)
        AddHandler mac.MACBoxAddressModified, Sub(address) Console.WriteLine("MAC " & address)
        host.Controls.Add(ip)
        host.Controls.Add(mac)
        Application.Run(host)
    End Sub
End Module
