' Runs an external slip-printing executable with command words and shows what it reports.
' Form1_Load finds the executable and stores its path in Target. Each button handler builds an
' argument string in the shared TempStr and passes it to ProcessProc. ProcessProc starts the
' process, waits for it to exit, reports the exit code and returns it. On a zero code, the report
' handlers read the command's text output from the clipboard or from a file into the list boxes,
' and Button1/Button2 copy a selected entry into the text boxes that later commands send as
' arguments.
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' The only file name accepted for the executable, both when it is looked for beside this
    ''' program and when the user picks it in the dialog.
    ''' </summary>
    Friend Const TargetEXE As String = "DeliverySlip.exe"
    Friend Const TestTargetEXE As String = "C:\DATA\配送伝票関連ライブラリー\配送伝票ライブラリー\bin\DeliverySlip.exe"

    ''' <summary>
    ''' Full path of the executable, set once in Form1_Load; every ProcessProc call starts this
    ''' path.
    ''' </summary>
    Friend Target As String
    ''' <summary>
    ''' Scratch text shared by the handlers: arguments before the call, output text after it. Each
    ''' handler overwrites it before use.
    ''' </summary>
    Friend TempStr As String
    ''' <summary>
    ''' The most recently started process, kept so the next ProcessProc call can dispose it.
    ''' </summary>
    Friend ProcInfo As Process

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initial遅延対応
        Me.Show()
        ' Processes pending window messages so the form is painted before any existence check or
        ' dialog appears.
        Application.DoEvents()

        'プログラムの存在するパス
        Target = Application.StartupPath & "\" & TargetEXE

        ' If the executable is not beside this program, the user may pick its folder; answering No
        ' ends the application.
        If Not System.IO.File.Exists(Target) Then

            Beep()
            If MessageBox.Show( _
                "実行ファイルが見つかりません。" & ControlChars.NewLine & ControlChars.NewLine & _
                "実行ファイルのあるフォルダを指定してください。" _
                , "実行ファイル無しの通知", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1 _
                ) = Windows.Forms.DialogResult.No Then
                End
            End If

            OpenFileDialog1.Filter = "実行ファイル|" & TargetEXE
            OpenFileDialog1.FilterIndex = 0
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            OpenFileDialog1.FileName = TargetEXE

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                End
            End If

            Target = OpenFileDialog1.FileName
            ' The filter already limits the dialog to this name, but a typed name could differ, so
            ' any other file name ends the application.
            If Path.GetFileName(Target) <> TargetEXE Then End
        End If

        ' OpenFileDialog1 is reused by print_Click for data files, so its filter, folder and name
        ' are reset here.
        OpenFileDialog1.Filter = "すべてのファイル|*.*"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenFileDialog1.FileName = ""

        ' Selects the first character-code entry so print_Click always has a SelectedItem to read.
        CharCodeSelect.SelectedIndex = 0

        ' Checked again after the dialog; if Target still does not exist, the application ends.
        If Not System.IO.File.Exists(Target) Then
            MessageBox.Show( _
                "配送伝票印刷支援ツールがインストールされていません。", _
                "実行ファイル無しの通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click

        ' Clipboard mode sends the word "clip" and no file. File mode quotes the path so spaces
        ' survive, then adds C= followed by the single character at index 11 of the selected
        ' character-code entry.
        If PrintClip.Checked Then
            TempStr = "clip"
        Else
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            TempStr = """" & OpenFileDialog1.FileName & """"
            TempStr += " C=" & CharCodeSelect.SelectedItem.substring(11, 1)
        End If
        ' A zero value leaves the option out. For example, start 5 and length 10 in clipboard mode
        ' give "print clip S=5 L=10".
        If StartRecordNo.Value <> 0 Then
            TempStr &= " S=" & StartRecordNo.Value.ToString
        End If
        If PrintLength.Value <> 0 Then
            TempStr &= " L=" & PrintLength.Value.ToString
        End If

        ProcessProc("print " & TempStr)

    End Sub

    Private Sub prnrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prnrep.Click

        Dim ViaClipboard As Boolean

        ' The radio state is read once so the output-reading branch matches the argument that was
        ' sent.
        ViaClipboard = PrinterListClip.Checked   '(クリップボード経由=True, ファイル経由=False)

        ' The list is cleared first, so a failed or cancelled run leaves it empty.
        PrinterListInfo.Text = "" : PrinterList.Items.Clear()

        If ViaClipboard Then
            TempStr = ""
        Else
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            TempStr = """" & SaveFileDialog1.FileName & """"
        End If

        ' A nonzero exit code stops here; ProcessProc has already shown the error.
        If ProcessProc("prnrep " & TempStr) <> 0 Then Exit Sub

        If ViaClipboard Then
            TempStr = Clipboard.GetDataObject().GetData(DataFormats.Text, True)
            PrinterListInfo.Text = "クリップボード経由"
        Else
            ' The output file is read with Encoding.Default, the system's active code page on .NET
            ' Framework.
            Dim sr As New StreamReader(SaveFileDialog1.FileName, System.Text.Encoding.Default)
            TempStr = sr.ReadToEnd()
            sr.Close()
        End If

        If Not TempStr.Length = 0 Then
            ' Carriage returns are dropped and lines are split on line feeds. "A\r\nB\r\n" becomes
            ' "A", "B" and a trailing empty item when the output ends with a line break.
            PrinterList.Items.AddRange(TempStr.Replace(ControlChars.Cr, "").Split(ControlChars.Lf))
            ' Selects the first line so Button1 always has an entry to copy.
            PrinterList.SelectedIndex = 0
        End If

    End Sub

    Private Sub prnsel_xx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prnsel_xx.Click
        ' Sends the edited printer name, quoted, as the argument; nothing is read back.
        ProcessProc("prnsel """ & DefPrinterSet.Text & """")
    End Sub

    Private Sub prnsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prnsel.Click

        DefPrinterInfo.Text = ""

        ' Without an argument, the command's clipboard text is shown only when it exits with 0.
        If ProcessProc("prnsel") = 0 Then DefPrinterInfo.Text = Clipboard.GetDataObject().GetData(DataFormats.Text, True)

    End Sub

    Private Sub formrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formrep.Click

        Dim ViaClipboard As Boolean

        ViaClipboard = FormListClip.Checked   '(クリップボード経由=True, ファイル経由=False)

        FormListInfo.Text = "" : FormList.Items.Clear()

        If ViaClipboard Then
            TempStr = ""
        Else
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            TempStr = """" & SaveFileDialog1.FileName & """"
        End If

        If ProcessProc("formrep " & TempStr) <> 0 Then Exit Sub

        If ViaClipboard Then
            TempStr = Clipboard.GetDataObject().GetData(DataFormats.Text, True)
            FormListInfo.Text = "クリップボード経由"
        Else
            Dim sr As New StreamReader(SaveFileDialog1.FileName, System.Text.Encoding.Default)
            TempStr = sr.ReadToEnd()
            sr.Close()
            FormListInfo.Text = "ファイル経由"
        End If


        ' Button2 is shown after formrep and hidden after itemrep, so only entries from a form
        ' listing can be copied into DefFormSet.
        Button2.Show()

        If Not TempStr.Length = 0 Then
            FormList.Items.AddRange(TempStr.Replace(ControlChars.Cr, "").Split(ControlChars.Lf))
            FormList.SelectedIndex = 0
        End If

    End Sub

    Private Sub itemrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemrep.Click

        FormListInfo.Text = "" : FormList.Items.Clear()

        ' A blank or whitespace-only name sends itemrep with no argument; otherwise the untrimmed
        ' text is sent in quotes.
        If DefFormSet.Text.Trim = "" Then
            If ProcessProc("itemrep") <> 0 Then Exit Sub
        Else
            If ProcessProc("itemrep """ & DefFormSet.Text & """") <> 0 Then Exit Sub
        End If

        ' Unlike formrep, itemrep has no file option; its output is always read from the
        ' clipboard.
        TempStr = Clipboard.GetDataObject().GetData(DataFormats.Text, True)

        Button2.Hide()

        If Not TempStr.Length = 0 Then
            FormList.Items.AddRange(TempStr.Replace(ControlChars.Cr, "").Split(ControlChars.Lf))
            FormList.SelectedIndex = 0
        End If

    End Sub

    Private Sub formsel_xx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formsel_xx.Click
        ProcessProc("formsel """ & DefFormSet.Text & """")
    End Sub

    Private Sub formsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formsel.Click

        DefFormInfo.Text = ""

        If ProcessProc("formsel") = 0 Then DefFormInfo.Text = Clipboard.GetDataObject().GetData(DataFormats.Text, True)

    End Sub

    Private Sub formedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formedit.Click
        ProcessProc("formedit")
    End Sub

    Private Sub menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu.Click
        ProcessProc("menu")
    End Sub

    ''' <summary>
    ''' Runs the executable with Func as its argument string and blocks until it exits. It always
    ''' shows a message box with the result and returns the exit code, so callers read output only
    ''' when the code is 0.
    ''' </summary>
    Private Function ProcessProc(ByRef Func As String) As Integer

        CommandInfo.Text = "コマンド = " & Func

        ' Releases the previous process object before a new one replaces it.
        If ProcInfo IsNot Nothing Then ProcInfo.Dispose()
        ProcInfo = Process.Start(Target, Func)

        ' Spins with DoEvents instead of blocking, so the form keeps repainting while the command
        ' runs.
        Do Until ProcInfo.HasExited
            Application.DoEvents()
        Loop

        Dim AppErrBuf As String

        ' Known negative codes map to a detail text. Any positive code means a data error, and the
        ' message says the code itself reports the data number. Other negative codes get no detail
        ' text.
        Select Case ProcInfo.ExitCode
            Case 0 : AppErrBuf = ""
            Case -1 : AppErrBuf = "コマンドが違います。" & ChrW(12288)
            Case -2 : AppErrBuf = "オプション値に誤りがあります。" & ChrW(12288)
            Case -3 : AppErrBuf = "内部で使用するファイル等でエラーが発生しました。" & ChrW(12288)
            Case -4 : AppErrBuf = "内部エラーが発生しました。" & ChrW(12288)
            Case -5 : AppErrBuf = "文字セット指定に誤りがあります。" & ChrW(12288)
            Case -6 : AppErrBuf = "ファイル書出し時にエラーが発生しました。" & ChrW(12288)
            Case -7 : AppErrBuf = "指定のファイルがありません。" & ChrW(12288)
            Case -8 : AppErrBuf = "フォントの指定に誤りがあります。" & ChrW(12288)
            Case -9 : AppErrBuf = "起動回数が試用制限に達しました。" & ChrW(12288)
            Case -10 : AppErrBuf = "指定されたプリンターがありません。" & ChrW(12288)
            Case -11 : AppErrBuf = "用紙の指定が出来ませんでした。" & ChrW(12288)
            Case -12 : AppErrBuf = "何らかの理由で印刷が出来ませんでした。" & ChrW(12288)
            Case -20 : AppErrBuf = "指定された様式がありません。" & ChrW(12288)
            Case Is > 0 : AppErrBuf = "印刷処理中にエラーがありました。" & ChrW(12288) & _
                                      ControlChars.NewLine & "エラーとなったデータ番号はエラーレベルでレポートされます。" & ChrW(12288)
        End Select

        ' Shown for success too, always with the Information icon; only the wording and caption
        ' change with the code.
        MessageBox.Show( _
        IIf(ProcInfo.ExitCode = 0, "処理が正常に終了しました", "実行エラーが発生しました。") _
        & ControlChars.NewLine & ControlChars.NewLine & AppErrBuf & ControlChars.NewLine & _
        "エラーレベル： " & ProcInfo.ExitCode.ToString, _
        IIf(ProcInfo.ExitCode = 0, "正常終了", "エラー発生") & "の通知", _
        MessageBoxButtons.OK, MessageBoxIcon.Information _
        )

        Return (ProcInfo.ExitCode)

    End Function

    Private Sub DirectCommandGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectCommandGo.Click
        ' The typed text is passed unchanged as the whole argument string.
        ProcessProc(DirectCommand.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If no entry is selected, the cast yields Nothing and the text box becomes empty.
        DefPrinterSet.Text = CType(PrinterList.SelectedItem, String)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DefFormSet.Text = CType(FormList.SelectedItem, String)
    End Sub

    ''' <summary>
    ''' End stops the application at once without any further form events.
    ''' </summary>
    Private Sub End_command_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles End_command.Click
        End
    End Sub

    ''' <summary>
    ''' Only Code 0 shows a box, using ProcInfo's exit code; the other listed codes do nothing.
    ''' </summary>
    Private Sub DispMessage(ByVal Code As Integer)
        Select Case Code
            Case 0 : MessageBox.Show("実行エラーが発生しました。" & ControlChars.NewLine & "エラーコード： " & ProcInfo.ExitCode.ToString, "エラー発生の通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case -1
            Case -2
            Case -4
            Case -3
        End Select
    End Sub

End Class
