''' <summary>
''' Login form that checks on load whether the service host answers a ping, and shows the ID,
''' password and login controls only if it does. On login it sends the escaped ID and password to
''' the server and reads a three-character status from the reply. On success it fills the main
''' form's labels, takes an install folder from registry values read when the form was built, and
''' hides itself behind the main form. Codes 003 and 002 send the user back to the password or ID
''' box, and Enter in the password box runs the same click path.
''' </summary>
Public Class login

    '//OS 설정 변수
    Public OS As String
    ''' <summary>
    ''' These registry reads happen when the form instance is created, not on load, and give Nothing
    ''' when the key or value is missing; the next line reads the Wow6432Node view of the same key.
    ''' </summary>
    Public XP_REG As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Blizzard Entertainment\World of Warcraft", "InstallPath", Nothing)
    Public WIN7_REG As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Blizzard Entertainment\World of Warcraft", "InstallPath", Nothing)
    Public VISTA_REG As String
    Public success As String

    '//기본 이벤트//
    Private Sub login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '//온라인 상태인지 확인
        Dim online As Boolean
        ' Any ping exception is swallowed, so online stays False and a DNS failure hides the
        ' inputs just as an unreachable host does.
        Try
            online = My.Computer.Network.Ping("addon.example")
        Catch ex As Exception
        End Try
        If (online = True) Then
            '//온라인 상태이면 보여주기
            ID_TXT.Visible = True
            PASSWD_TXT.Visible = True
            LOGIN_BNT.Visible = True
        Else
            '//온라인 상태가 아니면 서비스 이용불가 알림
            ID_TXT.Visible = False
            PASSWD_TXT.Visible = False
            LOGIN_BNT.Visible = False
            CONN_ERR_LB.Text = "현재 서비스를 이용 할 수 없습니다. 잠시뒤에 다시 이용 해 주십시오."
        End If
    End Sub


    '//서버로그인//
    Private Sub LOGIN_BNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LOGIN_BNT.Click

        ' In VB, comparing a string to Nothing matches the empty string, so an empty box stops
        ' here.
        If (ID_TXT.Text = Nothing) Then
            MessageBox.Show("아이디를 입력 해 주세요")
            Exit Sub
        End If
        If (PASSWD_TXT.Text = Nothing) Then
            MessageBox.Show("패스워드를 입력 해 주세요")
            Exit Sub
        End If


        ' Escaping keeps an & or = typed in the ID or password from splitting the query, and each
        ' call blocks until the server replies.
        Dim addon_usage As String = AxInet.OpenURL("http://addon.example/IDisk/html/addon.php?mode=du&file=addons&id=" & Uri.EscapeDataString(ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(PASSWD_TXT.Text), 0)
        Dim last_upload As String = AxInet.OpenURL("http://addon.example/IDisk/html/addon.php?mode=du&file=update&id=" & Uri.EscapeDataString(ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(PASSWD_TXT.Text), 0)
        Dim success_req As String = AxInet.OpenURL("http://addon.example/IDisk/html/result.php?mode=login&id=" & Uri.EscapeDataString(ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(PASSWD_TXT.Text), 0)
        Dim success As String
        Dim new_A1 As String = AxInet.OpenURL("http://addon.example/IDisk/html/new_addon.php?num=1", 0)
        Dim new_A2 As String = AxInet.OpenURL("http://addon.example/IDisk/html/new_addon.php?num=2", 0)
        Dim new_A3 As String = AxInet.OpenURL("http://addon.example/IDisk/html/new_addon.php?num=3", 0)
        Dim new_A4 As String = AxInet.OpenURL("http://addon.example/IDisk/html/new_addon.php?num=4", 0)
        Dim new_A5 As String = AxInet.OpenURL("http://addon.example/IDisk/html/new_addon.php?num=5", 0)


        ' The first three characters are the status code and the ID starts at the eighth. A reply
        ' of just "+OK" gives status "+OK" and an empty ID, because Mid past the end returns an
        ' empty string.
        success = Microsoft.VisualBasic.Left(success_req, 3)
        Dim ID As String = Mid(success_req, 8)
        ' A status other than +OK, 003 or 002 falls through with no message.
        If (success = "+OK") Then

            '//아이디비번 가리기
            ID_TXT.Visible = False
            PASSWD_TXT.Visible = False
            LOGIN_BNT.Visible = False

            '//상태모니터 보여주기
            MAIN_FORM.STATUS_PB.Visible = True
            Me.Size = New Drawing.Size(560, 501)

            '//사용용량 설정
            MAIN_FORM.HELLO_LB.Text = ID & "님의 정보"
            MAIN_FORM.STATUS_ADDON_LB.Text = "애드온 사용 용량 : " & addon_usage
            MAIN_FORM.STATUS_DATE_LB.Text = "마지막 업로드 날짜 : " & last_upload

            '//OS 레지스트리 셋
            If XP_REG Is Nothing Then
                If WIN7_REG Is Nothing Then
                    MsgBox("레지스트리 자동 검색 실패. 폴더 변경을 눌러주세요")
                Else
                    MAIN_FORM.OS_REG_LB.Text = WIN7_REG
                    OS = WIN7_REG
                End If
            Else
                MAIN_FORM.OS_REG_LB.Text = XP_REG
                OS = XP_REG
            End If

            Me.Hide()
            MAIN_FORM.Show()

        ElseIf (success = "003") Then
            MessageBox.Show("패스워드가 틀리게 입력 됐습니다")
            PASSWD_TXT.Text = Nothing
            ' Focus fires the GotFocus handler below, which clears the box again.
            PASSWD_TXT.Focus()
            Exit Sub

        ElseIf (success = "002") Then
            MessageBox.Show("아이디가 틀리게 입력 됐습니다")
            ' Moving focus here clears the typed ID through the GotFocus handler.
            ID_TXT.Focus()
            Exit Sub

        End If

    End Sub

    '엔터키 입력//
    Private Sub PASSWD_TXT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PASSWD_TXT.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            LOGIN_BNT.PerformClick()
        End If
    End Sub

    '//마우스 포커스 설정 이벤트 모음 //
    '아이디
    Private Sub ID_TXT_mouse(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ID_TXT.GotFocus
        ' This runs on every focus entry, not only the first, so any earlier entry is wiped.
        ID_TXT.Text = ""
    End Sub
    '패스워드
    Private Sub PASSWD_TXT_mouse2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PASSWD_TXT.GotFocus
        PASSWD_TXT.Text = ""
        ' The mask is set only once the box gets focus, so its initial text shows unmasked.
        PASSWD_TXT.PasswordChar = "O"
    End Sub


    '마우스 오버시 이벤트
    Private Sub LOGIN_BNT_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LOGIN_BNT.MouseHover
        LOGIN_BNT.Image = My.Resources.login_bnt_p
    End Sub
    '마우스 벗어났을때 이벤트
    Private Sub LOGIN_BNT_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LOGIN_BNT.MouseLeave
        LOGIN_BNT.Image = My.Resources.login_bnt
    End Sub

End Class
