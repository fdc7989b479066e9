<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IPBox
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
        Me.t_a = New System.Windows.Forms.TextBox
        Me.t_d = New System.Windows.Forms.TextBox
        Me.t_c = New System.Windows.Forms.TextBox
        Me.t_b = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        't_a
        '
        Me.t_a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_a.Location = New System.Drawing.Point(3, 3)
        Me.t_a.MaxLength = 3
        Me.t_a.Name = "t_a"
        Me.t_a.Size = New System.Drawing.Size(44, 21)
        Me.t_a.TabIndex = 1
        Me.t_a.Text = "192"
        Me.t_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_d
        '
        Me.t_d.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_d.Location = New System.Drawing.Point(153, 3)
        Me.t_d.MaxLength = 3
        Me.t_d.Name = "t_d"
        Me.t_d.Size = New System.Drawing.Size(44, 21)
        Me.t_d.TabIndex = 4
        Me.t_d.Text = "1"
        Me.t_d.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_c
        '
        Me.t_c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_c.Location = New System.Drawing.Point(103, 3)
        Me.t_c.MaxLength = 3
        Me.t_c.Name = "t_c"
        Me.t_c.Size = New System.Drawing.Size(44, 21)
        Me.t_c.TabIndex = 3
        Me.t_c.Text = "1"
        Me.t_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_b
        '
        Me.t_b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_b.Location = New System.Drawing.Point(53, 3)
        Me.t_b.MaxLength = 3
        Me.t_b.Name = "t_b"
        Me.t_b.Size = New System.Drawing.Size(44, 21)
        Me.t_b.TabIndex = 2
        Me.t_b.Text = "168"
        Me.t_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(45, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(94, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 23)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'IPBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.t_b)
        Me.Controls.Add(Me.t_c)
        Me.Controls.Add(Me.t_d)
        Me.Controls.Add(Me.t_a)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "IPBox"
        Me.Size = New System.Drawing.Size(201, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents t_a As System.Windows.Forms.TextBox
    Friend WithEvents t_d As System.Windows.Forms.TextBox
    Friend WithEvents t_c As System.Windows.Forms.TextBox
    Friend WithEvents t_b As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
