<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.ImageIndex = 0
        Me.Label1.ImageList = Me.ImageList1
        Me.Label1.Location = New System.Drawing.Point(222, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 24)
        '
        'Label2
        '
        Me.Label2.ImageIndex = 0
        Me.Label2.ImageList = Me.ImageList1
        Me.Label2.Location = New System.Drawing.Point(192, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 24)
        '
        'Label3
        '
        Me.Label3.ImageIndex = 0
        Me.Label3.ImageList = Me.ImageList1
        Me.Label3.Location = New System.Drawing.Point(162, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 24)
        '
        'Label4
        '
        Me.Label4.ImageIndex = 0
        Me.Label4.ImageList = Me.ImageList1
        Me.Label4.Location = New System.Drawing.Point(132, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 24)
        '
        'Label5
        '
        Me.Label5.ImageIndex = 0
        Me.Label5.ImageList = Me.ImageList1
        Me.Label5.Location = New System.Drawing.Point(102, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 24)
        '
        'Label6
        '
        Me.Label6.ImageIndex = 0
        Me.Label6.ImageList = Me.ImageList1
        Me.Label6.Location = New System.Drawing.Point(72, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 24)
        '
        'Label7
        '
        Me.Label7.ImageIndex = 0
        Me.Label7.ImageList = Me.ImageList1
        Me.Label7.Location = New System.Drawing.Point(42, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 24)
        '
        'Label8
        '
        Me.Label8.ImageIndex = 0
        Me.Label8.ImageList = Me.ImageList1
        Me.Label8.Location = New System.Drawing.Point(12, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 24)
        '
        'Label9
        '
        Me.Label9.ImageIndex = 0
        Me.Label9.ImageList = Me.ImageList1
        Me.Label9.Location = New System.Drawing.Point(222, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 24)
        '
        'Label10
        '
        Me.Label10.ImageIndex = 0
        Me.Label10.ImageList = Me.ImageList1
        Me.Label10.Location = New System.Drawing.Point(192, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 24)
        '
        'Label11
        '
        Me.Label11.ImageIndex = 0
        Me.Label11.ImageList = Me.ImageList1
        Me.Label11.Location = New System.Drawing.Point(162, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 24)
        '
        'Label12
        '
        Me.Label12.ImageIndex = 0
        Me.Label12.ImageList = Me.ImageList1
        Me.Label12.Location = New System.Drawing.Point(132, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 24)
        '
        'Label13
        '
        Me.Label13.ImageIndex = 0
        Me.Label13.ImageList = Me.ImageList1
        Me.Label13.Location = New System.Drawing.Point(102, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 24)
        '
        'Label14
        '
        Me.Label14.ImageIndex = 0
        Me.Label14.ImageList = Me.ImageList1
        Me.Label14.Location = New System.Drawing.Point(72, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 24)
        '
        'Label15
        '
        Me.Label15.ImageIndex = 0
        Me.Label15.ImageList = Me.ImageList1
        Me.Label15.Location = New System.Drawing.Point(42, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 24)
        '
        'Label16
        '
        Me.Label16.ImageIndex = 0
        Me.Label16.ImageList = Me.ImageList1
        Me.Label16.Location = New System.Drawing.Point(12, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 24)
        '
        'Label17
        '
        Me.Label17.ImageIndex = 0
        Me.Label17.ImageList = Me.ImageList2
        Me.Label17.Location = New System.Drawing.Point(12, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 40)
        Me.Label17.Tag = 0
        '
        'Label18
        '
        Me.Label18.ImageIndex = 0
        Me.Label18.ImageList = Me.ImageList2
        Me.Label18.Location = New System.Drawing.Point(42, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 40)
        Me.Label18.Tag = 0
        '
        'Label19
        '
        Me.Label19.ImageIndex = 0
        Me.Label19.ImageList = Me.ImageList2
        Me.Label19.Location = New System.Drawing.Point(72, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 40)
        Me.Label19.Tag = 0
        '
        'Label20
        '
        Me.Label20.ImageIndex = 0
        Me.Label20.ImageList = Me.ImageList2
        Me.Label20.Location = New System.Drawing.Point(102, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 40)
        Me.Label20.Tag = 0
        '
        'Label21
        '
        Me.Label21.ImageIndex = 0
        Me.Label21.ImageList = Me.ImageList2
        Me.Label21.Location = New System.Drawing.Point(132, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 40)
        Me.Label21.Tag = 0
        '
        'Label22
        '
        Me.Label22.ImageIndex = 0
        Me.Label22.ImageList = Me.ImageList2
        Me.Label22.Location = New System.Drawing.Point(162, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 40)
        Me.Label22.Tag = 0
        '
        'Label23
        '
        Me.Label23.ImageIndex = 0
        Me.Label23.ImageList = Me.ImageList2
        Me.Label23.Location = New System.Drawing.Point(192, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 40)
        Me.Label23.Tag = 0
        '
        'Label24
        '
        Me.Label24.ImageIndex = 0
        Me.Label24.ImageList = Me.ImageList2
        Me.Label24.Location = New System.Drawing.Point(222, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 40)
        Me.Label24.Tag = 0
        '
        'Label26
        '
        Me.Label26.ImageIndex = 0
        Me.Label26.ImageList = Me.ImageList3
        Me.Label26.Location = New System.Drawing.Point(12, 120)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 48)
        '
        'Label27
        '
        Me.Label27.ImageIndex = 3
        Me.Label27.ImageList = Me.ImageList3
        Me.Label27.Location = New System.Drawing.Point(66, 120)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 48)
        '
        'Label28
        '
        Me.Label28.ImageIndex = 0
        Me.Label28.ImageList = Me.ImageList4
        Me.Label28.Location = New System.Drawing.Point(132, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 72)
        '
        'Label31
        '
        Me.Label31.ImageIndex = 0
        Me.Label31.ImageList = Me.ImageList4
        Me.Label31.Location = New System.Drawing.Point(186, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 72)
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(12, 200)
        Me.TrackBar1.Maximum = 25
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(260, 45)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 250)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(110, 46)
        Me.GroupBox1.Text = "觸碰"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Location = New System.Drawing.Point(130, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 46)
        Me.GroupBox2.Text = "麥克風"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton1.Tag = 1
        Me.RadioButton1.Text = "1"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(56, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton2.Tag = 2
        Me.RadioButton2.Text = "2"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton5.Tag = 2
        Me.RadioButton5.Text = "2"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(56, 18)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton6.Tag = 1
        Me.RadioButton6.Text = "1"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(104, 18)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton7.Tag = 4
        Me.RadioButton7.Text = "4"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 308)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(810, 0)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "機器人模擬程式2-面板"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton

End Class
