Imports System.Text

' The check tool (Form1) beside DeliverySlip.exe: each button runs one command and reports its exit.
Public Class CheckToolTests
    Inherits ScreenTest

    ''' <summary>
    ''' Starts the check tool from the copy and returns its main window once it is up; that window's
    ''' Id ties every later Part lookup to this form.
    ''' </summary>
    Private Shared Function Tool(dir As String) As Win
        Launch(dir, "DeliverySlipCheck.exe")
        Return WaitTop("配送伝票印刷ツール用動作確認")
    End Function

    ' Clicks a button of the tool and answers the message that reports the command's exit.
    Private Shared Sub Command(form As Win, button As String, Optional result As String = "正常終了の通知", Optional n As Integer = 0)
        ' The result text is a title fragment of the message box to answer. A failing command
        ' passes the error notice's title instead, and n picks among buttons that share a label,
        ' counted top to bottom.
        Click(form, button, n)
        Press(result, "OK")
    End Sub

    <Fact>
    Public Sub PrinterButtonsListSetAndGetTheDefaultPrinter()
        Dim dir = FreshCopy()
        Dim form = Tool(dir)
        Command(form, "一覧取得(prnrep)")
        ' The topmost arrow button. The assertion after the set command shows that the printer it
        ' saves is the one listed here.
        Click(form, "←", 0)
        Command(form, "デフォルト設定(prnsel xx)")
        Assert.Equal("SlipPrinter", Config(dir).Item2)
        ' No control shows the name right after the set command, so the name seen after the get
        ' command comes from that command.
        Assert.False(Windows().Any(Function(w) w.Name = "SlipPrinter"))
        Command(form, "デフォルト取得(prnsel)")
        Assert.True(Visible(Part(form, "SlipPrinter")))
    End Sub

    <Fact>
    Public Sub LayoutButtonsListSetAndGetTheDefaultLayoutAndItsDefinition()
        Dim dir = FreshCopy()
        Dim form = Tool(dir)
        Command(form, "一覧取得(formrep)")
        Assert.True(Visible(Part(form, "クリップボード経由")))
        Click(form, "←", 1)
        Command(form, "デフォルト設定(formsel xx)")
        Assert.Equal("Slip10x4.5", Config(dir).Item3)
        Assert.False(Windows().Any(Function(w) w.Name = "Slip10x4.5"))
        Command(form, "デフォルト取得(formsel)")
        Assert.True(Visible(Part(form, "Slip10x4.5")))
        Command(form, "様式定義データ取得(itemrep)")
        Assert.False(Visible(Part(form, "←", 1)))
    End Sub

    <Fact>
    Public Sub PrintButtonPrintsAChosenFile()
        Dim dir = PrintCopy("Test"), data = Path.Combine(dir, "list.txt")
        ' One Shift_JIS record with only the date and name fields filled and the other eleven
        ' empty.
        WriteData(data, Encoding.GetEncoding("shift_jis"), String.Join(vbTab, "2026/12/15", "", "R1", "", "", "", "", "", "", "", "", "", ""))
        Dim form = Tool(dir)
        ' Cleared only now, so the single PDF that Pages waits for is the one this click prints.
        ClearPdfs()
        Click(form, "連続印刷(print)")
        Type(WaitTop("Open"), data)
        Press("Open", "Open")
        Press("正常終了の通知", "OK")
        Assert.Equal({"2026", "12", "15", "R1", "8"}, Pages().Single())
    End Sub

    <Fact>
    Public Sub WindowButtonsOpenTheEditorAndTheControlPanel()
        Dim form = Tool(FreshCopy())
        Click(form, "様式データ編集(formedit)")
        Press("伝票様式データ編集", "キャンセル")
        Press("正常終了の通知", "OK")
        Click(form, "コントロールパネル(menu)")
        Press("コントロールパネル", "閉じる")
        Press("正常終了の通知", "OK")
    End Sub

    <Fact>
    Public Sub DirectRunsAnyCommandLineAndAnErrorExitIsReported()
        Dim dir = FreshCopy()
        Dim form = Tool(dir)
        Dim box = Part(form, "ダイレクト：")
        ' Clicks 20 pixels right of the label's right edge, near its top, to focus the input
        ' beside it. The second run button (n = 1) then runs the typed line.
        ClickAt(box.X + box.W + 20, box.Y + 5)
        Type(form, "nosuchcommand")
        Command(form, "実行", "エラー発生の通知", 1)
        ' The refused command still counts as one launch of a fresh copy, which has no Config.dat.
        Assert.Equal(1, Config(dir).Item1)
        Click(form, "終了")
        Assert.True(Gone("配送伝票印刷ツール用動作確認"))
    End Sub
End Class
