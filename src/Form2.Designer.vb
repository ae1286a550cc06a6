<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ExcisionTheme1 = New Sims_4_Trainer.ExcisionTheme()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ExcisionButtonBlue1 = New Sims_4_Trainer.ExcisionButtonBlue()
        Me.ExcisionControlBox1 = New Sims_4_Trainer.ExcisionControlBox()
        Me.ExcisionTheme1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExcisionTheme1
        '
        Me.ExcisionTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ExcisionTheme1.Controls.Add(Me.Label4)
        Me.ExcisionTheme1.Controls.Add(Me.Label3)
        Me.ExcisionTheme1.Controls.Add(Me.Label2)
        Me.ExcisionTheme1.Controls.Add(Me.Label1)
        Me.ExcisionTheme1.Controls.Add(Me.ExcisionButtonBlue1)
        Me.ExcisionTheme1.Controls.Add(Me.ExcisionControlBox1)
        Me.ExcisionTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcisionTheme1.Location = New System.Drawing.Point(0, 0)
        Me.ExcisionTheme1.Name = "ExcisionTheme1"
        Me.ExcisionTheme1.Size = New System.Drawing.Size(284, 262)
        Me.ExcisionTheme1.TabIndex = 0
        Me.ExcisionTheme1.Text = "ExcisionTheme1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(125, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "1.077b"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(125, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1.098b"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.Location = New System.Drawing.Point(30, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Patch Version:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(30, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Game Version:"
        '
        'ExcisionButtonBlue1
        '
        Me.ExcisionButtonBlue1.BackColor = System.Drawing.Color.Transparent
        Me.ExcisionButtonBlue1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ExcisionButtonBlue1.Location = New System.Drawing.Point(30, 156)
        Me.ExcisionButtonBlue1.Name = "ExcisionButtonBlue1"
        Me.ExcisionButtonBlue1.Size = New System.Drawing.Size(228, 40)
        Me.ExcisionButtonBlue1.TabIndex = 1
        Me.ExcisionButtonBlue1.Text = "Click Here To Update"
        '
        'ExcisionControlBox1
        '
        Me.ExcisionControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.ExcisionControlBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ExcisionControlBox1.Location = New System.Drawing.Point(207, 3)
        Me.ExcisionControlBox1.Name = "ExcisionControlBox1"
        Me.ExcisionControlBox1.Size = New System.Drawing.Size(65, 26)
        Me.ExcisionControlBox1.TabIndex = 0
        Me.ExcisionControlBox1.Text = "ExcisionControlBox1"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.ExcisionTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Patch File Update"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.ExcisionTheme1.ResumeLayout(False)
        Me.ExcisionTheme1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExcisionTheme1 As Sims_4_Trainer.ExcisionTheme
    Friend WithEvents ExcisionControlBox1 As Sims_4_Trainer.ExcisionControlBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ExcisionButtonBlue1 As Sims_4_Trainer.ExcisionButtonBlue
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
