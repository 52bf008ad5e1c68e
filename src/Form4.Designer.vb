<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.TimZOOM = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PicZOOM = New System.Windows.Forms.PictureBox()
        Me.CAM9 = New System.Windows.Forms.PictureBox()
        Me.CAM8 = New System.Windows.Forms.PictureBox()
        Me.CAM7 = New System.Windows.Forms.PictureBox()
        Me.CAM6 = New System.Windows.Forms.PictureBox()
        Me.CAM5 = New System.Windows.Forms.PictureBox()
        Me.CAM4 = New System.Windows.Forms.PictureBox()
        Me.CAM3 = New System.Windows.Forms.PictureBox()
        Me.CAM2 = New System.Windows.Forms.PictureBox()
        Me.CAM1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicZOOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        'Timer3
        '
        '
        'Timer4
        '
        '
        'Timer5
        '
        '
        'Timer6
        '
        '
        'Timer7
        '
        '
        'Timer8
        '
        '
        'Timer9
        '
        '
        'TimZOOM
        '
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(233, 67)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox10.TabIndex = 19
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'PicZOOM
        '
        Me.PicZOOM.BackColor = System.Drawing.Color.Black
        Me.PicZOOM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicZOOM.Location = New System.Drawing.Point(146, 136)
        Me.PicZOOM.Name = "PicZOOM"
        Me.PicZOOM.Size = New System.Drawing.Size(121, 116)
        Me.PicZOOM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicZOOM.TabIndex = 18
        Me.PicZOOM.TabStop = False
        Me.PicZOOM.Visible = False
        '
        'CAM9
        '
        Me.CAM9.BackColor = System.Drawing.Color.Black
        Me.CAM9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM9.Location = New System.Drawing.Point(138, 128)
        Me.CAM9.Name = "CAM9"
        Me.CAM9.Size = New System.Drawing.Size(121, 116)
        Me.CAM9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM9.TabIndex = 17
        Me.CAM9.TabStop = False
        Me.CAM9.Visible = False
        '
        'CAM8
        '
        Me.CAM8.BackColor = System.Drawing.Color.Black
        Me.CAM8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM8.Location = New System.Drawing.Point(130, 120)
        Me.CAM8.Name = "CAM8"
        Me.CAM8.Size = New System.Drawing.Size(121, 116)
        Me.CAM8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM8.TabIndex = 16
        Me.CAM8.TabStop = False
        Me.CAM8.Visible = False
        '
        'CAM7
        '
        Me.CAM7.BackColor = System.Drawing.Color.Black
        Me.CAM7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM7.Location = New System.Drawing.Point(122, 112)
        Me.CAM7.Name = "CAM7"
        Me.CAM7.Size = New System.Drawing.Size(121, 116)
        Me.CAM7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM7.TabIndex = 15
        Me.CAM7.TabStop = False
        Me.CAM7.Visible = False
        '
        'CAM6
        '
        Me.CAM6.BackColor = System.Drawing.Color.Black
        Me.CAM6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM6.Location = New System.Drawing.Point(114, 104)
        Me.CAM6.Name = "CAM6"
        Me.CAM6.Size = New System.Drawing.Size(121, 116)
        Me.CAM6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM6.TabIndex = 14
        Me.CAM6.TabStop = False
        Me.CAM6.Visible = False
        '
        'CAM5
        '
        Me.CAM5.BackColor = System.Drawing.Color.Black
        Me.CAM5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM5.Location = New System.Drawing.Point(106, 96)
        Me.CAM5.Name = "CAM5"
        Me.CAM5.Size = New System.Drawing.Size(121, 116)
        Me.CAM5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM5.TabIndex = 13
        Me.CAM5.TabStop = False
        Me.CAM5.Visible = False
        '
        'CAM4
        '
        Me.CAM4.BackColor = System.Drawing.Color.Black
        Me.CAM4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM4.Location = New System.Drawing.Point(98, 88)
        Me.CAM4.Name = "CAM4"
        Me.CAM4.Size = New System.Drawing.Size(121, 116)
        Me.CAM4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM4.TabIndex = 12
        Me.CAM4.TabStop = False
        Me.CAM4.Visible = False
        '
        'CAM3
        '
        Me.CAM3.BackColor = System.Drawing.Color.Black
        Me.CAM3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM3.Location = New System.Drawing.Point(90, 80)
        Me.CAM3.Name = "CAM3"
        Me.CAM3.Size = New System.Drawing.Size(121, 116)
        Me.CAM3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM3.TabIndex = 11
        Me.CAM3.TabStop = False
        Me.CAM3.Visible = False
        '
        'CAM2
        '
        Me.CAM2.BackColor = System.Drawing.Color.Black
        Me.CAM2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM2.Location = New System.Drawing.Point(82, 72)
        Me.CAM2.Name = "CAM2"
        Me.CAM2.Size = New System.Drawing.Size(121, 116)
        Me.CAM2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM2.TabIndex = 10
        Me.CAM2.TabStop = False
        Me.CAM2.Visible = False
        '
        'CAM1
        '
        Me.CAM1.BackColor = System.Drawing.Color.Black
        Me.CAM1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAM1.Location = New System.Drawing.Point(1, 3)
        Me.CAM1.Name = "CAM1"
        Me.CAM1.Size = New System.Drawing.Size(121, 116)
        Me.CAM1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CAM1.TabIndex = 9
        Me.CAM1.TabStop = False
        Me.CAM1.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(229, 59)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox9.TabIndex = 8
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(221, 51)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox8.TabIndex = 7
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(213, 43)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(205, 35)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(197, 27)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(189, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(181, 11)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(173, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(108, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 33)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Pause"
        Me.Label1.Visible = False
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PicZOOM)
        Me.Controls.Add(Me.CAM9)
        Me.Controls.Add(Me.CAM8)
        Me.Controls.Add(Me.CAM7)
        Me.Controls.Add(Me.CAM6)
        Me.Controls.Add(Me.CAM5)
        Me.Controls.Add(Me.CAM4)
        Me.Controls.Add(Me.CAM3)
        Me.Controls.Add(Me.CAM2)
        Me.Controls.Add(Me.CAM1)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grille Video Surveillance"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.SystemColors.Highlight
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicZOOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM1 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM2 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM3 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM4 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM5 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM6 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM7 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM8 As System.Windows.Forms.PictureBox
    Friend WithEvents CAM9 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents PicZOOM As System.Windows.Forms.PictureBox
    Friend WithEvents TimZOOM As System.Windows.Forms.Timer
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
