<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(login))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.AxInet = New AxInetCtlsObjects.AxInet
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.CONN_ERR_LB = New System.Windows.Forms.Label
        Me.PASSWD_TXT = New System.Windows.Forms.TextBox
        Me.ID_TXT = New System.Windows.Forms.TextBox
        Me.LOGIN_BNT = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-3, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(471, 70)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'AxInet
        '
        Me.AxInet.Enabled = True
        Me.AxInet.Location = New System.Drawing.Point(11, 12)
        Me.AxInet.Name = "AxInet"
        Me.AxInet.OcxState = CType(resources.GetObject("AxInet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxInet.Size = New System.Drawing.Size(38, 38)
        Me.AxInet.TabIndex = 36
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-3, 67)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(471, 194)
        Me.PictureBox2.TabIndex = 37
        Me.PictureBox2.TabStop = False
        '
        'CONN_ERR_LB
        '
        Me.CONN_ERR_LB.AutoSize = True
        Me.CONN_ERR_LB.ForeColor = System.Drawing.Color.DimGray
        Me.CONN_ERR_LB.Location = New System.Drawing.Point(104, 124)
        Me.CONN_ERR_LB.Name = "CONN_ERR_LB"
        Me.CONN_ERR_LB.Size = New System.Drawing.Size(241, 12)
        Me.CONN_ERR_LB.TabIndex = 45
        Me.CONN_ERR_LB.Text = "인벤 애드온 디스크에 오신것을 환영합니다."
        '
        'PASSWD_TXT
        '
        Me.PASSWD_TXT.AcceptsReturn = True
        Me.PASSWD_TXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PASSWD_TXT.Location = New System.Drawing.Point(106, 188)
        Me.PASSWD_TXT.Name = "PASSWD_TXT"
        Me.PASSWD_TXT.Size = New System.Drawing.Size(150, 21)
        Me.PASSWD_TXT.TabIndex = 44
        Me.PASSWD_TXT.Text = "비밀번호"
        '
        'ID_TXT
        '
        Me.ID_TXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ID_TXT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ID_TXT.Location = New System.Drawing.Point(106, 161)
        Me.ID_TXT.Name = "ID_TXT"
        Me.ID_TXT.Size = New System.Drawing.Size(150, 21)
        Me.ID_TXT.TabIndex = 43
        Me.ID_TXT.Text = "아이디"
        '
        'LOGIN_BNT
        '
        Me.LOGIN_BNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.LOGIN_BNT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LOGIN_BNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LOGIN_BNT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOGIN_BNT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LOGIN_BNT.Image = My.Resources.Resources.login_bnt
        Me.LOGIN_BNT.Location = New System.Drawing.Point(262, 160)
        Me.LOGIN_BNT.Margin = New System.Windows.Forms.Padding(0)
        Me.LOGIN_BNT.Name = "LOGIN_BNT"
        Me.LOGIN_BNT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LOGIN_BNT.Size = New System.Drawing.Size(86, 49)
        Me.LOGIN_BNT.TabIndex = 40
        Me.LOGIN_BNT.UseVisualStyleBackColor = True
        '
        'login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(468, 257)
        Me.Controls.Add(Me.CONN_ERR_LB)
        Me.Controls.Add(Me.PASSWD_TXT)
        Me.Controls.Add(Me.ID_TXT)
        Me.Controls.Add(Me.LOGIN_BNT)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.AxInet)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "login"
        Me.Text = "IAD Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AxInet As AxInetCtlsObjects.AxInet
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CONN_ERR_LB As System.Windows.Forms.Label
    Friend WithEvents PASSWD_TXT As System.Windows.Forms.TextBox
    Friend WithEvents ID_TXT As System.Windows.Forms.TextBox
    Friend WithEvents LOGIN_BNT As System.Windows.Forms.Button
End Class
