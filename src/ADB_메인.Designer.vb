<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADB_메인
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ADB_메인))
        Me.검색기기_체크_0 = New System.Windows.Forms.CheckBox()
        Me.검색그룹 = New System.Windows.Forms.GroupBox()
        Me.검색기기_체크_7 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_6 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_5 = New System.Windows.Forms.CheckBox()
        Me.전체선택_버튼 = New System.Windows.Forms.Button()
        Me.윈드_삭제버튼 = New System.Windows.Forms.Button()
        Me.검색기기_체크_8 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_4 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_3 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_2 = New System.Windows.Forms.CheckBox()
        Me.검색기기_체크_1 = New System.Windows.Forms.CheckBox()
        Me.기기_검색_버튼 = New System.Windows.Forms.Button()
        Me.교체_버튼 = New System.Windows.Forms.Button()
        Me.ADB그룹 = New System.Windows.Forms.GroupBox()
        Me.타입_옵션_5 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.타입_옵션_4 = New System.Windows.Forms.RadioButton()
        Me.타입_옵션_3 = New System.Windows.Forms.RadioButton()
        Me.타입_옵션_2 = New System.Windows.Forms.RadioButton()
        Me.타입_옵션_1 = New System.Windows.Forms.RadioButton()
        Me.타입_옵션_0 = New System.Windows.Forms.RadioButton()
        Me.툴팁 = New System.Windows.Forms.ToolTip(Me.components)
        Me.검색그룹.SuspendLayout()
        Me.ADB그룹.SuspendLayout()
        Me.SuspendLayout()
        '
        '검색기기_체크_0
        '
        Me.검색기기_체크_0.AutoSize = True
        Me.검색기기_체크_0.Location = New System.Drawing.Point(14, 22)
        Me.검색기기_체크_0.Name = "검색기기_체크_0"
        Me.검색기기_체크_0.Size = New System.Drawing.Size(72, 16)
        Me.검색기기_체크_0.TabIndex = 0
        Me.검색기기_체크_0.Text = "지니모션"
        Me.검색기기_체크_0.UseVisualStyleBackColor = True
        '
        '검색그룹
        '
        Me.검색그룹.Controls.Add(Me.검색기기_체크_7)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_6)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_5)
        Me.검색그룹.Controls.Add(Me.전체선택_버튼)
        Me.검색그룹.Controls.Add(Me.윈드_삭제버튼)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_8)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_4)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_3)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_2)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_1)
        Me.검색그룹.Controls.Add(Me.검색기기_체크_0)
        Me.검색그룹.Location = New System.Drawing.Point(13, 57)
        Me.검색그룹.Name = "검색그룹"
        Me.검색그룹.Size = New System.Drawing.Size(145, 235)
        Me.검색그룹.TabIndex = 1
        Me.검색그룹.TabStop = False
        Me.검색그룹.Text = "검색기기"
        '
        '검색기기_체크_7
        '
        Me.검색기기_체크_7.AutoSize = True
        Me.검색기기_체크_7.Location = New System.Drawing.Point(14, 162)
        Me.검색기기_체크_7.Name = "검색기기_체크_7"
        Me.검색기기_체크_7.Size = New System.Drawing.Size(78, 16)
        Me.검색기기_체크_7.TabIndex = 10
        Me.검색기기_체크_7.Text = "Tian Tian"
        Me.검색기기_체크_7.UseVisualStyleBackColor = True
        '
        '검색기기_체크_6
        '
        Me.검색기기_체크_6.AutoSize = True
        Me.검색기기_체크_6.Location = New System.Drawing.Point(14, 142)
        Me.검색기기_체크_6.Name = "검색기기_체크_6"
        Me.검색기기_체크_6.Size = New System.Drawing.Size(77, 16)
        Me.검색기기_체크_6.TabIndex = 9
        Me.검색기기_체크_6.Text = "KOPlayer"
        Me.검색기기_체크_6.UseVisualStyleBackColor = True
        '
        '검색기기_체크_5
        '
        Me.검색기기_체크_5.AutoSize = True
        Me.검색기기_체크_5.Location = New System.Drawing.Point(14, 122)
        Me.검색기기_체크_5.Name = "검색기기_체크_5"
        Me.검색기기_체크_5.Size = New System.Drawing.Size(56, 16)
        Me.검색기기_체크_5.TabIndex = 8
        Me.검색기기_체크_5.Text = "DuOS"
        Me.검색기기_체크_5.UseVisualStyleBackColor = True
        '
        '전체선택_버튼
        '
        Me.전체선택_버튼.Location = New System.Drawing.Point(14, 208)
        Me.전체선택_버튼.Name = "전체선택_버튼"
        Me.전체선택_버튼.Size = New System.Drawing.Size(119, 21)
        Me.전체선택_버튼.TabIndex = 7
        Me.전체선택_버튼.Text = "전체 체크"
        Me.전체선택_버튼.UseVisualStyleBackColor = True
        '
        '윈드_삭제버튼
        '
        Me.윈드_삭제버튼.Location = New System.Drawing.Point(91, 56)
        Me.윈드_삭제버튼.Name = "윈드_삭제버튼"
        Me.윈드_삭제버튼.Size = New System.Drawing.Size(42, 21)
        Me.윈드_삭제버튼.TabIndex = 6
        Me.윈드_삭제버튼.Text = "삭제"
        Me.툴팁.SetToolTip(Me.윈드_삭제버튼, "카카오토로 윈드로이 멀티실행시 반드시 ADB 삭제하셔야 합니다.")
        Me.윈드_삭제버튼.UseVisualStyleBackColor = True
        '
        '검색기기_체크_8
        '
        Me.검색기기_체크_8.AutoSize = True
        Me.검색기기_체크_8.Location = New System.Drawing.Point(14, 187)
        Me.검색기기_체크_8.Name = "검색기기_체크_8"
        Me.검색기기_체크_8.Size = New System.Drawing.Size(72, 16)
        Me.검색기기_체크_8.TabIndex = 5
        Me.검색기기_체크_8.Text = "카카오토"
        Me.검색기기_체크_8.UseVisualStyleBackColor = True
        '
        '검색기기_체크_4
        '
        Me.검색기기_체크_4.AutoSize = True
        Me.검색기기_체크_4.Location = New System.Drawing.Point(14, 102)
        Me.검색기기_체크_4.Name = "검색기기_체크_4"
        Me.검색기기_체크_4.Size = New System.Drawing.Size(48, 16)
        Me.검색기기_체크_4.TabIndex = 4
        Me.검색기기_체크_4.Text = "미뮤"
        Me.검색기기_체크_4.UseVisualStyleBackColor = True
        '
        '검색기기_체크_3
        '
        Me.검색기기_체크_3.AutoSize = True
        Me.검색기기_체크_3.Location = New System.Drawing.Point(14, 82)
        Me.검색기기_체크_3.Name = "검색기기_체크_3"
        Me.검색기기_체크_3.Size = New System.Drawing.Size(48, 16)
        Me.검색기기_체크_3.TabIndex = 3
        Me.검색기기_체크_3.Text = "녹스"
        Me.검색기기_체크_3.UseVisualStyleBackColor = True
        '
        '검색기기_체크_2
        '
        Me.검색기기_체크_2.AutoSize = True
        Me.검색기기_체크_2.Location = New System.Drawing.Point(14, 62)
        Me.검색기기_체크_2.Name = "검색기기_체크_2"
        Me.검색기기_체크_2.Size = New System.Drawing.Size(72, 16)
        Me.검색기기_체크_2.TabIndex = 2
        Me.검색기기_체크_2.Text = "윈드로이"
        Me.검색기기_체크_2.UseVisualStyleBackColor = True
        '
        '검색기기_체크_1
        '
        Me.검색기기_체크_1.AutoSize = True
        Me.검색기기_체크_1.Location = New System.Drawing.Point(14, 42)
        Me.검색기기_체크_1.Name = "검색기기_체크_1"
        Me.검색기기_체크_1.Size = New System.Drawing.Size(72, 16)
        Me.검색기기_체크_1.TabIndex = 1
        Me.검색기기_체크_1.Text = "블루스택"
        Me.검색기기_체크_1.UseVisualStyleBackColor = True
        '
        '기기_검색_버튼
        '
        Me.기기_검색_버튼.Location = New System.Drawing.Point(12, 9)
        Me.기기_검색_버튼.Name = "기기_검색_버튼"
        Me.기기_검색_버튼.Size = New System.Drawing.Size(91, 33)
        Me.기기_검색_버튼.TabIndex = 2
        Me.기기_검색_버튼.Text = "기기 검색"
        Me.기기_검색_버튼.UseVisualStyleBackColor = True
        '
        '교체_버튼
        '
        Me.교체_버튼.Location = New System.Drawing.Point(174, 9)
        Me.교체_버튼.Name = "교체_버튼"
        Me.교체_버튼.Size = New System.Drawing.Size(134, 33)
        Me.교체_버튼.TabIndex = 3
        Me.교체_버튼.Text = "ADB교체"
        Me.교체_버튼.UseVisualStyleBackColor = True
        '
        'ADB그룹
        '
        Me.ADB그룹.Controls.Add(Me.타입_옵션_5)
        Me.ADB그룹.Controls.Add(Me.Label1)
        Me.ADB그룹.Controls.Add(Me.타입_옵션_4)
        Me.ADB그룹.Controls.Add(Me.타입_옵션_3)
        Me.ADB그룹.Controls.Add(Me.타입_옵션_2)
        Me.ADB그룹.Controls.Add(Me.타입_옵션_1)
        Me.ADB그룹.Controls.Add(Me.타입_옵션_0)
        Me.ADB그룹.Location = New System.Drawing.Point(174, 57)
        Me.ADB그룹.Name = "ADB그룹"
        Me.ADB그룹.Size = New System.Drawing.Size(134, 235)
        Me.ADB그룹.TabIndex = 4
        Me.ADB그룹.TabStop = False
        Me.ADB그룹.Tag = "타입_옵션_1"
        Me.ADB그룹.Text = "ADB원본 선택"
        '
        '타입_옵션_5
        '
        Me.타입_옵션_5.AutoSize = True
        Me.타입_옵션_5.Location = New System.Drawing.Point(16, 195)
        Me.타입_옵션_5.Name = "타입_옵션_5"
        Me.타입_옵션_5.Size = New System.Drawing.Size(105, 16)
        Me.타입_옵션_5.TabIndex = 7
        Me.타입_옵션_5.Tag = "KO_Adb.exe"
        Me.타입_옵션_5.Text = "KOPlayer(Old)"
        Me.타입_옵션_5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(30, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "(권장)"
        '
        '타입_옵션_4
        '
        Me.타입_옵션_4.AutoSize = True
        Me.타입_옵션_4.Location = New System.Drawing.Point(16, 171)
        Me.타입_옵션_4.Name = "타입_옵션_4"
        Me.타입_옵션_4.Size = New System.Drawing.Size(47, 16)
        Me.타입_옵션_4.TabIndex = 5
        Me.타입_옵션_4.Tag = "미뉴_Adb.exe"
        Me.타입_옵션_4.Text = "미뉴"
        Me.타입_옵션_4.UseVisualStyleBackColor = True
        '
        '타입_옵션_3
        '
        Me.타입_옵션_3.AutoSize = True
        Me.타입_옵션_3.Location = New System.Drawing.Point(16, 148)
        Me.타입_옵션_3.Name = "타입_옵션_3"
        Me.타입_옵션_3.Size = New System.Drawing.Size(47, 16)
        Me.타입_옵션_3.TabIndex = 4
        Me.타입_옵션_3.Tag = "녹스_Adb.exe"
        Me.타입_옵션_3.Text = "녹스"
        Me.타입_옵션_3.UseVisualStyleBackColor = True
        '
        '타입_옵션_2
        '
        Me.타입_옵션_2.AutoSize = True
        Me.타입_옵션_2.Location = New System.Drawing.Point(16, 101)
        Me.타입_옵션_2.Name = "타입_옵션_2"
        Me.타입_옵션_2.Size = New System.Drawing.Size(87, 40)
        Me.타입_옵션_2.TabIndex = 3
        Me.타입_옵션_2.Tag = "윈드_Adb.exe"
        Me.타입_옵션_2.Text = "윈드로이" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "KOPLAYER" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TIAN TIAN"
        Me.타입_옵션_2.UseVisualStyleBackColor = True
        '
        '타입_옵션_1
        '
        Me.타입_옵션_1.AutoSize = True
        Me.타입_옵션_1.Checked = True
        Me.타입_옵션_1.Location = New System.Drawing.Point(16, 51)
        Me.타입_옵션_1.Name = "타입_옵션_1"
        Me.타입_옵션_1.Size = New System.Drawing.Size(97, 28)
        Me.타입_옵션_1.TabIndex = 1
        Me.타입_옵션_1.TabStop = True
        Me.타입_옵션_1.Tag = "지니_Adb31.exe"
        Me.타입_옵션_1.Text = "블루스택" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "지니 2.31이상" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.타입_옵션_1.UseVisualStyleBackColor = True
        '
        '타입_옵션_0
        '
        Me.타입_옵션_0.AutoSize = True
        Me.타입_옵션_0.Location = New System.Drawing.Point(16, 26)
        Me.타입_옵션_0.Name = "타입_옵션_0"
        Me.타입_옵션_0.Size = New System.Drawing.Size(73, 16)
        Me.타입_옵션_0.TabIndex = 0
        Me.타입_옵션_0.Tag = "지니_Adb30.exe"
        Me.타입_옵션_0.Text = "지니 2.30"
        Me.타입_옵션_0.UseVisualStyleBackColor = True
        '
        'ADB_메인
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 304)
        Me.Controls.Add(Me.ADB그룹)
        Me.Controls.Add(Me.교체_버튼)
        Me.Controls.Add(Me.기기_검색_버튼)
        Me.Controls.Add(Me.검색그룹)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ADB_메인"
        Me.Text = "ADB관리"
        Me.검색그룹.ResumeLayout(False)
        Me.검색그룹.PerformLayout()
        Me.ADB그룹.ResumeLayout(False)
        Me.ADB그룹.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 검색기기_체크_0 As CheckBox
    Friend WithEvents 검색그룹 As GroupBox
    Friend WithEvents 윈드_삭제버튼 As Button
    Friend WithEvents 검색기기_체크_8 As CheckBox
    Friend WithEvents 검색기기_체크_4 As CheckBox
    Friend WithEvents 검색기기_체크_3 As CheckBox
    Friend WithEvents 검색기기_체크_2 As CheckBox
    Friend WithEvents 검색기기_체크_1 As CheckBox
    Friend WithEvents 기기_검색_버튼 As Button
    Friend WithEvents 교체_버튼 As Button
    Friend WithEvents ADB그룹 As GroupBox
    Friend WithEvents 타입_옵션_4 As RadioButton
    Friend WithEvents 타입_옵션_3 As RadioButton
    Friend WithEvents 타입_옵션_2 As RadioButton
    Friend WithEvents 타입_옵션_1 As RadioButton
    Friend WithEvents 타입_옵션_0 As RadioButton
    Friend WithEvents 툴팁 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents 전체선택_버튼 As Button
    Friend WithEvents 검색기기_체크_5 As CheckBox
    Friend WithEvents 검색기기_체크_6 As CheckBox
    Friend WithEvents 타입_옵션_5 As RadioButton
    Friend WithEvents 검색기기_체크_7 As CheckBox
End Class
