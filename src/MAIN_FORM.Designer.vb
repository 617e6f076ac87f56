<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAIN_FORM
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN_FORM))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OS_REG_LB = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DEL_BAK_CHK = New System.Windows.Forms.CheckBox()
        Me.AxInet = New AxInetCtlsObjects.AxInet()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.STATUS_PB = New System.Windows.Forms.ProgressBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.HELLO_LB = New System.Windows.Forms.Label()
        Me.STATUS_DATE_LB = New System.Windows.Forms.Label()
        Me.STATUS_ADDON_LB = New System.Windows.Forms.Label()
        Me.LIMIT_SIZE_LB = New System.Windows.Forms.Label()
        Me.STATUS_CURRENT_LB = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.button2 = New System.Windows.Forms.PictureBox()
        Me.button3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(645, 80)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'OS_REG_LB
        '
        Me.OS_REG_LB.AutoSize = True
        Me.OS_REG_LB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OS_REG_LB.Location = New System.Drawing.Point(342, 277)
        Me.OS_REG_LB.Name = "OS_REG_LB"
        Me.OS_REG_LB.Size = New System.Drawing.Size(51, 12)
        Me.OS_REG_LB.TabIndex = 0
        Me.OS_REG_LB.Text = "wow_folder"
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(545, 250)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 19)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "경로 변경"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DEL_BAK_CHK
        '
        Me.DEL_BAK_CHK.AutoSize = True
        Me.DEL_BAK_CHK.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.DEL_BAK_CHK.Checked = True
        Me.DEL_BAK_CHK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DEL_BAK_CHK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DEL_BAK_CHK.ForeColor = System.Drawing.Color.White
        Me.DEL_BAK_CHK.Location = New System.Drawing.Point(39, 186)
        Me.DEL_BAK_CHK.Name = "DEL_BAK_CHK"
        Me.DEL_BAK_CHK.Size = New System.Drawing.Size(105, 19)
        Me.DEL_BAK_CHK.TabIndex = 7
        Me.DEL_BAK_CHK.Text = "bak 파일 제거"
        Me.DEL_BAK_CHK.UseVisualStyleBackColor = False
        '
        'AxInet
        '
        Me.AxInet.Enabled = True
        Me.AxInet.Location = New System.Drawing.Point(10, 9)
        Me.AxInet.Name = "AxInet"
        Me.AxInet.OcxState = CType(resources.GetObject("AxInet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxInet.Size = New System.Drawing.Size(38, 38)
        Me.AxInet.TabIndex = 7
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(319, 237)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(308, 154)
        Me.PictureBox3.TabIndex = 27
        Me.PictureBox3.TabStop = False
        '
        'STATUS_PB
        '
        Me.STATUS_PB.Location = New System.Drawing.Point(333, 341)
        Me.STATUS_PB.Name = "STATUS_PB"
        Me.STATUS_PB.Size = New System.Drawing.Size(280, 12)
        Me.STATUS_PB.TabIndex = 29
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(4, 237)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(308, 154)
        Me.PictureBox4.TabIndex = 30
        Me.PictureBox4.TabStop = False
        '
        'HELLO_LB
        '
        Me.HELLO_LB.AutoSize = True
        Me.HELLO_LB.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.HELLO_LB.Location = New System.Drawing.Point(20, 288)
        Me.HELLO_LB.Name = "HELLO_LB"
        Me.HELLO_LB.Size = New System.Drawing.Size(70, 12)
        Me.HELLO_LB.TabIndex = 31
        Me.HELLO_LB.Text = "로그인정보"
        Me.HELLO_LB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'STATUS_DATE_LB
        '
        Me.STATUS_DATE_LB.AutoSize = True
        Me.STATUS_DATE_LB.Location = New System.Drawing.Point(37, 341)
        Me.STATUS_DATE_LB.Name = "STATUS_DATE_LB"
        Me.STATUS_DATE_LB.Size = New System.Drawing.Size(98, 12)
        Me.STATUS_DATE_LB.TabIndex = 33
        Me.STATUS_DATE_LB.Text = "LAST_UPDATED"
        '
        'STATUS_ADDON_LB
        '
        Me.STATUS_ADDON_LB.AutoSize = True
        Me.STATUS_ADDON_LB.Location = New System.Drawing.Point(37, 319)
        Me.STATUS_ADDON_LB.Name = "STATUS_ADDON_LB"
        Me.STATUS_ADDON_LB.Size = New System.Drawing.Size(91, 12)
        Me.STATUS_ADDON_LB.TabIndex = 32
        Me.STATUS_ADDON_LB.Text = "ADDONS_MEM"
        '
        'LIMIT_SIZE_LB
        '
        Me.LIMIT_SIZE_LB.AutoSize = True
        Me.LIMIT_SIZE_LB.Location = New System.Drawing.Point(37, 362)
        Me.LIMIT_SIZE_LB.Name = "LIMIT_SIZE_LB"
        Me.LIMIT_SIZE_LB.Size = New System.Drawing.Size(92, 12)
        Me.LIMIT_SIZE_LB.TabIndex = 34
        Me.LIMIT_SIZE_LB.Text = "제한 용량 : 20M"
        '
        'STATUS_CURRENT_LB
        '
        Me.STATUS_CURRENT_LB.AutoSize = True
        Me.STATUS_CURRENT_LB.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.STATUS_CURRENT_LB.Location = New System.Drawing.Point(336, 323)
        Me.STATUS_CURRENT_LB.Name = "STATUS_CURRENT_LB"
        Me.STATUS_CURRENT_LB.Size = New System.Drawing.Size(0, 12)
        Me.STATUS_CURRENT_LB.TabIndex = 36
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(333, 362)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(280, 12)
        Me.ProgressBar2.TabIndex = 38
        '
        'button2
        '
        Me.button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.button2.Image = My.Resources.Resources.IAD_DOWNLOAD_BNT
        Me.button2.Location = New System.Drawing.Point(489, 115)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(113, 63)
        Me.button2.TabIndex = 40
        Me.button2.TabStop = False
        '
        'button3
        '
        Me.button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.button3.Image = My.Resources.Resources.IAD_UPLOAD_BNT
        Me.button3.Location = New System.Drawing.Point(31, 115)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(113, 63)
        Me.button3.TabIndex = 41
        Me.button3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(4, 88)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(624, 146)
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.InitialImage = Nothing
        Me.PictureBox6.Location = New System.Drawing.Point(172, 94)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(289, 134)
        Me.PictureBox6.TabIndex = 49
        Me.PictureBox6.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(172, 94)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(289, 134)
        Me.WebBrowser1.TabIndex = 50
        '
        'MAIN_FORM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(632, 396)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.STATUS_CURRENT_LB)
        Me.Controls.Add(Me.LIMIT_SIZE_LB)
        Me.Controls.Add(Me.STATUS_DATE_LB)
        Me.Controls.Add(Me.STATUS_ADDON_LB)
        Me.Controls.Add(Me.HELLO_LB)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.STATUS_PB)
        Me.Controls.Add(Me.OS_REG_LB)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.DEL_BAK_CHK)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.AxInet)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MAIN_FORM"
        Me.Text = "IAD beta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OS_REG_LB As System.Windows.Forms.Label
    Friend WithEvents AxInet1 As AxInetCtlsObjects.AxInet
    Friend WithEvents DEL_BAK_CHK As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents AxInet As AxInetCtlsObjects.AxInet
    Friend WithEvents STATUS_PB As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents HELLO_LB As System.Windows.Forms.Label
    Friend WithEvents STATUS_DATE_LB As System.Windows.Forms.Label
    Friend WithEvents STATUS_ADDON_LB As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LIMIT_SIZE_LB As System.Windows.Forms.Label
    Friend WithEvents STATUS_CURRENT_LB As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents button2 As System.Windows.Forms.PictureBox
    Friend WithEvents button3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

End Class
