' Shows the program's about dialog: version, terms of use, a licence document, a web link and,
' while the program is still restricted, an unlock-code entry. Load decides from
' ApplicationEnableFlag whether the unlock button and text box appear. Button2 passes the typed
' code to KeyComp and, on success, records the unlock in the registry and ends the program.
' Pressing Space on any focusable control shows the current usage environment.
Option Explicit On

Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Public Class AboutForm

    Private Sub About_Load( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles MyBase.Load

        ' Double buffering with all painting done in WM_PAINT reduces flicker when the form is
        ' drawn.
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
                    ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.UserPaint, True)   ' ※
        Me.UpdateStyles()

        Me.Label3.Text = VersionNumber              ' システム情報
        ' The unlock controls are shown only while the program is still restricted, so an unlocked
        ' install offers no code entry.
        If ApplicationEnableFlag = True Then
100:        Me.Button2.Visible = False      ' 制限解除ボタン
101:        Me.TextBox1.Visible = False     ' テキスト・ボックス
        Else
102:        Me.Button2.Visible = True       ' 制限解除ボタン
104:        Me.TextBox1.Visible = True      ' テキスト・ボックス
        End If
105:    Me.Show()                           ' 現処理を終えた後、描画を行います 202.7.31
106:    Me.Label1.Text = _
"著作：talvano（rentetor）　LANREDEX" & vbCrLf & vbCrLf & _
"免責：本ソフトウェアの使用により生じたいかなる損害及び" & vbCrLf & _
"　　　不具合に対しても作者は一切の責任を負いません。" & vbCrLf & vbCrLf & _
"許諾：著作に関する権利を侵害しない範囲において、自由に" & vbCrLf & _
"　　　使用することを認めます。" & vbCrLf & vbCrLf & _
"禁止：許諾の範囲を超える使用及びリバースエンジニアリング" & vbCrLf & _
"　　　に類する一切の行為を禁止します。"
107:    Application.DoEvents()
109:    If Me.TextBox1.Visible = True Then Me.TextBox1.Focus()
110:    Beep()

    End Sub

    Private Sub Button1_Click( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles Button1.Click
        '*　END BUTTON            'コード変更あり。 20080414 所有制限が無いので常にＥND
        Me.Close()
    End Sub

    Private Sub NoteDispCommand_Click( _
     ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDispCommand.Click
        ' No separator is added, so the file is found only if ApplicationStartDir already ends
        ' with one.
        Dim RtfFile As String = ApplicationStartDir & "使用許諾.rtf"
        '　■　ファイル、プロセスを作成
        Try
            If System.IO.File.Exists(RtfFile) = True Then
                ' Starting a document path opens it in whatever program is associated with .rtf
                ' files.
                System.Diagnostics.Process.Start(RtfFile)
            Else
                MessageBox.Show("表示するファイル見当たりません。", "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error, _
                                MessageBoxDefaultButton.Button1, _
                                MessageBoxOptions.DefaultDesktopOnly)
            End If
        Catch ex As Exception
            MsgBox("著作・許諾等の表示が出来ませんでした。" & vbCrLf & _
                    "MSG=" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub Button2_Click( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles Button2.Click
        ' On a valid code the unlock is written to the registry; the message states it takes
        ' effect only at the next start.
        If Me.KeyComp(Me.TextBox1.Text) = True Then
            Try
                Dim myRgKey As RegistryKey
                ' Writing under LocalMachine can fail without sufficient rights; the Catch below
                ' reports that case and keeps the program running.
                myRgKey = Registry.LocalMachine.CreateSubKey("Software\DeliverySlip")
                myRgKey.SetValue("ACTIVE", "9021")
                myRgKey.Close()
                Beep()
                MsgBox("ご利用ありがとうございます。・・・　制限解除コードを確認しました。" & vbCrLf & vbCrLf & _
                       "制限解除は次回の起動より有効になります。" & vbCrLf & vbCrLf & _
                       "この後一度終了しますので、再度起動してください。" & vbCrLf & vbCrLf & _
                       "今後とも有効にご活用いただければ幸いです。" & vbCrLf & vbCrLf & _
                       "　　　　　　　　　　　talvano", MsgBoxStyle.Information)
                End
            Catch eX As Exception
                Beep()
                MsgBox("有効な制限解除コードを認識しましたが、設定変更に失敗しました。", _
                MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "解除実行時のエラー")
            End Try
        Else
            ' After a rejected code, the text is selected so the next typing replaces it.
            MsgBox("解除コードが不正です！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.TextBox1.Focus()
            Me.TextBox1.SelectAll()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked( _
   ByVal sender As System.Object, _
   ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The address is opened in the default browser; a failure is reported rather than
            ' thrown.
            System.Diagnostics.Process.Start("http://quavonix.jp")
        Catch ex As Exception
            MsgBox("夢企画のホームページへアクセス出来ませんでした。" & vbCrLf & _
                    "MSG=" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts either one fixed code or a 10-digit code whose fields set a start day, a day
    ''' allowance and a check value; every other input returns False.
    ''' </summary>
    Private Function KeyComp(ByVal KeyCode As String) As Boolean
        Const ENTER = 20080129
        ' Focus is set only when the box is visible, because focusing a hidden control has no
        ' effect.
        Dim ActiveDay As DateTime
        Dim StartDay As DateTime
        Dim SystemStartDay As DateTime
        Dim BaseCode As Integer
        Dim d1, d2, d3, d4, d5, wk As Integer
        Dim ReleaseCnt As Integer

        ' * 定時解除コードが入力された時はそのまま返す
        If KeyCode.Length < 7 Then Return False   ' * 20080410 解除コードの文字数を限定する
        ' This fixed code is compared before the length-10 rule, so it is accepted even though it
        ' has only 8 digits.
        If KeyCode = CStr(ENTER) Then Return True

        If KeyCode.Length <> 10 Then Return False
        ' Val returns 0 for a part with no leading digits, so stray characters turn a field into 0
        ' rather than raising an error.
        d1 = Val(KeyCode.Substring(0, 2))   ' * 使用可能残回数
        d2 = Val(KeyCode.Substring(2, 1))   ' * システム開始日の年度パラメータ
        d3 = Val(KeyCode.Substring(3, 3))   ' * 使用可能期間通算日数
        d4 = Val(KeyCode.Substring(6, 2))   ' * 使用期間開始年度（西暦下２桁）
        d5 = Val(KeyCode.Substring(8, 2))   ' * 残回数整合チェック用乗数

        '* 年度パラメータからシステム開始日を求める
        BaseCode = 2000 + d4 - d2
        ' For example, d4 = 10 and d2 = 2 give the year 2008; d3 = 110 then moves the start to
        ' January 1 plus (110 − 10) \ 2 = 50 days.
        SystemStartDay = New DateTime(BaseCode, 1, 1)
        SystemStartDay = SystemStartDay.AddDays((d3 - d4) \ 2)  ' d3の半分値を基底日数として開始の基底日とする
        ' .................................................................................
        ' 有効となる期間の周期は起動時基底日より起算した日数の前半部分に設定する
        ' 全期間の半分を実質的な使用可能日数とする
        ' .................................................................................
        ReleaseCnt = d1 - d2       ' 使用可能残回数から年（年度）を求める
        ' Apart from the date window, the code passes only when d5 − d2 = 2.
        wk = d5 - d2    ' 整合チェックは原則未実施とする
        ActiveDay = Now                                       ' 現在日付
        StartDay = SystemStartDay
        Dim DiffDay As System.TimeSpan = ActiveDay.Subtract(StartDay)   ' 現在の起算日数
        ' Days counts the start day itself as day 1; a current date before the start gives 0 or
        ' less, which is rejected.
        Dim Days As Integer = (CType(DiffDay.Days + 1, Integer))          ' 1日加算 0起算では無い
        ' ・・・　使用限界
        If Days <= 0 Then
            Return False
        Else
            ' 基底の制限値から起動日数を引いた値が現在の使用可能残回数以下であれば起動許可
            If ReleaseCnt >= Days Then
            Else
                Return False
            End If
        End If
        If wk = 2 Then
            ' ...............................................................................
            ' 出荷時は、設定された使用日数の半分が有効期間となっている
            ' 全期間の半分を実質的な使用可能日数とする
            ' ...............................................................................
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub KeyCancelOnNumBoxProc(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles TextBox1.KeyPress
        '　■　テキストボックスのキーイベント：　数値のみ可
        Dim KeyAsc As Integer = Asc(e.KeyChar)
        ' Control characters below 32, such as Backspace, pass through; other keys outside '0' to
        ' '9' are suppressed.
        If KeyAsc > 31 Then
            If KeyAsc < 48 Then
                e.Handled = True
            ElseIf KeyAsc > 57 Then
                e.Handled = True
            End If
        End If
    End Sub
 
    Private Sub LimitCheck(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown, Button2.KeyDown, _
       TextBox1.KeyDown, LinkLabel1.KeyDown
        ' ■ 使用状況の確認
        Dim MsgText As String = "現在の使用環境は以下の通りです。" & vbCrLf
        ' Space is handled on the buttons, the text box and the link, so the environment report
        ' can be opened from whichever has focus.
        If e.KeyCode = Keys.Space Then            ' ■ SPACEで使用状況を表示する
            If ApplicationEnableFlag = True Then
                MsgText &= vbCrLf & "　制限は解除されています。"
            Else
                ' ConfigData.ProjectID is shown in full-width characters only while the program is
                ' still restricted.
                MsgText &= vbCrLf & "　起動回数： " & StrConv(ConfigData.ProjectID.ToString, VbStrConv.Wide)
            End If
            MsgText &= vbCrLf & "　起動位置： " & ApplicationStartDir & "　　"
            MessageBox.Show(MsgText, "起動環境情報", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Handled = True
        End If
    End Sub

End Class
