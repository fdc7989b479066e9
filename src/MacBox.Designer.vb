<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.t_b = New System.Windows.Forms.TextBox
        Me.t_c = New System.Windows.Forms.TextBox
        Me.t_d = New System.Windows.Forms.TextBox
        Me.t_a = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.t_e = New System.Windows.Forms.TextBox
        Me.t_f = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        't_b
        '
        Me.t_b.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_b.Location = New System.Drawing.Point(53, 3)
        Me.t_b.MaxLength = 2
        Me.t_b.Name = "t_b"
        Me.t_b.Size = New System.Drawing.Size(44, 21)
        Me.t_b.TabIndex = 9
        Me.t_b.Text = "D5"
        Me.t_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_c
        '
        Me.t_c.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_c.Location = New System.Drawing.Point(103, 3)
        Me.t_c.MaxLength = 2
        Me.t_c.Name = "t_c"
        Me.t_c.Size = New System.Drawing.Size(44, 21)
        Me.t_c.TabIndex = 10
        Me.t_c.Text = "E1"
        Me.t_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_d
        '
        Me.t_d.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_d.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_d.Location = New System.Drawing.Point(153, 3)
        Me.t_d.MaxLength = 2
        Me.t_d.Name = "t_d"
        Me.t_d.Size = New System.Drawing.Size(44, 21)
        Me.t_d.TabIndex = 11
        Me.t_d.Text = "CB"
        Me.t_d.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_a
        '
        Me.t_a.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_a.Location = New System.Drawing.Point(3, 3)
        Me.t_a.MaxLength = 2
        Me.t_a.Name = "t_a"
        Me.t_a.Size = New System.Drawing.Size(44, 21)
        Me.t_a.TabIndex = 8
        Me.t_a.Text = "D8"
        Me.t_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = ":"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(94, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 23)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = ":"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        't_e
        '
        Me.t_e.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_e.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_e.Location = New System.Drawing.Point(203, 3)
        Me.t_e.MaxLength = 2
        Me.t_e.Name = "t_e"
        Me.t_e.Size = New System.Drawing.Size(44, 21)
        Me.t_e.TabIndex = 15
        Me.t_e.Text = "13"
        Me.t_e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_f
        '
        Me.t_f.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.t_f.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_f.Location = New System.Drawing.Point(253, 3)
        Me.t_f.MaxLength = 2
        Me.t_f.Name = "t_f"
        Me.t_f.Size = New System.Drawing.Size(44, 21)
        Me.t_f.TabIndex = 16
        Me.t_f.Text = "7C"
        Me.t_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(194, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 23)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = ":"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(244, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 23)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = ":"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'MacBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.t_e)
        Me.Controls.Add(Me.t_f)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.t_b)
        Me.Controls.Add(Me.t_c)
        Me.Controls.Add(Me.t_d)
        Me.Controls.Add(Me.t_a)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "MacBox"
        Me.Size = New System.Drawing.Size(302, 28)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents t_b As System.Windows.Forms.TextBox
    Friend WithEvents t_c As System.Windows.Forms.TextBox
    Friend WithEvents t_d As System.Windows.Forms.TextBox
    Friend WithEvents t_a As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t_e As System.Windows.Forms.TextBox
    Friend WithEvents t_f As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
