' The windows of DeliverySlip.exe, driven through their own buttons.
Public Class WindowTests
    Inherits ScreenTest

    <Fact>
    Public Sub TheControlPanelOpensWithoutArgumentsAndItsCloseEndsWithZero()
        ' A launch with no arguments opens the control panel, whose title carries the trial-mode
        ' text.
        Dim p = Start(FreshCopy())
        Dim panel = WaitTop("コントロールパネル")
        Assert.Contains("試用モード", panel.Name)
        For Each button In {"印刷関連処理", "様式データ編集", "このプログラムについて"}
            Assert.True(Visible(Part(panel, button)))
        Next
        Click(panel, "閉じる")
        Assert.Equal(0, ExitCode(p))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheTermsAndRefusesAWrongUnlockCode()
        Dim dir = FreshCopy()
        ' The terms file in the copy must start with the RTF header.
        Assert.StartsWith("{\rtf1", File.ReadAllText(Path.Combine(dir, "使用許諾.rtf")))
        Dim p = Start(dir, "menu")
        Dim panel = WaitTop("コントロールパネル")
        Click(panel, "このプログラムについて")
        Dim about = WaitTop("このプログラムについて")
        ' Part asserts that the control exists, so this line checks the version label.
        Part(about, "Ver. 1.0.0.0")
        Assert.True(Visible(Part(about, "制限解除")))
        ' Done before this form shows any message box, since Mono answers keys only until one has
        ' been shown. The box answered next appears while space is held.
        Key("keydown", "space")
        Press("起動環境情報", "OK")
        Key("keyup", "space")
        Click(about, "閉じる")
        Click(panel, "このプログラムについて")
        about = WaitTop("このプログラムについて")
        Type(about, "1234567")
        Click(about, "制限解除")
        Press("DeliverySlip", "OK")
        ' A wrong code must leave no key naming the program under Mono's machine-wide or per-user
        ' registry folders.
        Assert.Empty({"/etc/mono/registry", Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono")} _
            .Where(Function(d) Directory.Exists(d)).SelectMany(Function(d) Directory.GetDirectories(d, "*", SearchOption.AllDirectories)) _
            .Where(Function(d) d.ToLower().Contains("deliveryslip")))
        Click(about, "閉じる")
        Click(panel, "閉じる")
        Assert.Equal(0, ExitCode(p))
    End Sub

    <Fact>
    Public Sub PastThreeHundredLaunchesTheTrialStopsWithPrintingAndEditingDisabled()
        Dim dir = FreshCopy()
        ' Ten bytes in the layout Config reads: the Int32 45 + 1 * 256 = 301, then three
        ' zero-length strings.
        File.WriteAllBytes(Path.Combine(dir, "Config.dat"), {45, 1, 0, 0, 0, 0, 0, 0, 0, 0})
        Dim p = Start(dir, "prnrep")
        ' The trial notice comes before the panel even though a command was given.
        Press("試用モード", "OK")
        Dim panel = WaitTop("コントロールパネル")
        Click(panel, "印刷関連処理")
        Click(panel, "様式データ編集")
        Assert.Null(Top("印刷処理"))
        Assert.Null(Top("伝票様式データ編集"))
        Click(panel, "閉じる")
        ' -9 is the exit expected past the limit, and the count is still 301 afterwards.
        Assert.Equal(-9, ExitCode(p))
        Assert.Equal(301, Config(dir).Item1)
    End Sub

    <Fact>
    Public Sub TheEditorSavesTheEditAndKeepsThePreviousFileAsOld()
        Dim dir = FreshCopy(), layouts = Path.Combine(dir, "Prnform.dat")
        Dim before = File.ReadAllText(layouts)
        Dim p = Start(dir, "formedit")
        Dim editor = WaitTop("伝票様式データ編集")
        Type(editor, "; edited")
        Click(editor, "保存して閉じる")
        Assert.Equal(0, ExitCode(p))
        ' Typed text goes in at the start of the editor's text. The saved file is that text
        ' followed by the old content, and the old content is kept as Prnform.old.
        Assert.Equal("; edited" & before, File.ReadAllText(layouts))
        Assert.Equal(before, File.ReadAllText(Path.Combine(dir, "Prnform.old")))
    End Sub

    <Fact>
    Public Sub TheEditorStartsEmptyWithoutALayoutFileAndKeepsAnEditItCannotSave()
        Dim dir = FreshCopy(), layouts = Path.Combine(dir, "Prnform.dat")
        File.Delete(layouts)
        Dim p = Start(dir, "formedit")
        Dim editor = WaitTop("伝票様式データ編集")
        Type(editor, "; new")
        ' A locked layout file: an immutable file cannot be written, even by root.
        File.WriteAllText(layouts, "")
        ' Recreated empty and made immutable so that the save fails. Finally clears the flag even
        ' if an assertion fails; otherwise the second save below could not succeed.
        Tool("chattr", "+i """ & layouts & """")
        Try
            Click(editor, "保存して閉じる")
            Press("エラー通知", "OK")
            ' The editor stays open after the failed save and keeps the typed text for the second
            ' save.
            Assert.NotNull(Top("伝票様式データ編集"))
        Finally
            Tool("chattr", "-i """ & layouts & """")
        End Try
        Click(editor, "保存して閉じる")
        Assert.Equal(0, ExitCode(p))
        ' The file holds only the typed text, so the editor started with nothing in it.
        Assert.Equal("; new", File.ReadAllText(layouts))
    End Sub

    <Fact>
    Public Sub NextAndPreviousLayoutSelectTheNeighbouringLayoutNames()
        Dim dir = FreshCopy(), layouts = Path.Combine(dir, "Prnform.dat")
        Dim p = Start(dir, "formedit")
        Dim editor = WaitTop("伝票様式データ編集")
        ' The shipped file holds two layouts. Next selects the first name and AAA replaces it, and
        ' next selects the second, which BBB replaces. Previous goes back to the first, and CCC
        ' replaces AAA.
        Click(editor, "次の様式へ")
        Type(editor, "AAA")
        Click(editor, "次の様式へ")
        Type(editor, "BBB")
        Click(editor, "前の様式へ")
        Type(editor, "CCC")
        Click(editor, "保存して閉じる")
        Assert.Equal(0, ExitCode(p))
        Assert.Equal({"[CCC]", "[BBB]"}, File.ReadAllLines(layouts).Where(Function(l) l.StartsWith("[")))
    End Sub

    <Fact>
    Public Sub CancelAsksBeforeDroppingAnEdit()
        Dim dir = FreshCopy(), layouts = Path.Combine(dir, "Prnform.dat")
        Dim before = File.ReadAllText(layouts)
        Dim p = Start(dir, "formedit")
        Dim editor = WaitTop("伝票様式データ編集")
        Type(editor, "x")
        Click(editor, "キャンセル")
        ' No keeps the editor and its edit. Yes closes it with exit 0 and leaves the file
        ' unchanged, with no Prnform.old.
        Press("編集内容破棄の確認", "No")
        Assert.NotNull(Top("伝票様式データ編集"))
        Click(editor, "キャンセル")
        Press("編集内容破棄の確認", "Yes")
        Assert.Equal(0, ExitCode(p))
        Assert.Equal(before, File.ReadAllText(layouts))
        Assert.False(File.Exists(Path.Combine(dir, "Prnform.old")))
    End Sub

    <Fact>
    Public Sub ThePrintingWindowPrintsTheChosenFileWithTheChosenLayoutAndSavesBoth()
        Dim dir = FreshCopy(TestLayouts), data = Path.Combine(dir, "list.txt")
        WriteData(data, Text.Encoding.UTF8, String.Join(vbTab, "2026/12/15", "", "R1", "", "", "", "", "", "", "", "", "", ""))
        Dim p = Start(dir, "print")
        Dim form = WaitTop("印刷処理")
        ' Two clicks at fixed offsets inside the form. The page printed with the Other layout and
        ' the saved Config show what they chose.
        ClickAt(form.X + 100, form.Y + 55)
        ClickAt(form.X + 100, form.Y + 89)
        Click(form, "ファイル選択")
        Type(WaitTop("Open"), data)
        Press("Open", "Open")
        ClearPdfs()
        Click(form, "印刷実行")
        Assert.Equal({"OTHER", "R1"}, Pages().Single())
        Click(form, "標準に", 0)
        Press("処理終了の通知", "OK")
        Click(form, "標準に", 1)
        Press("処理終了の通知", "OK")
        Click(form, "閉じる")
        Assert.Equal(0, ExitCode(p))
        ' A fresh copy has no Config.dat, so the count 1 is this launch. The two names come from
        ' the two save buttons pressed above.
        Assert.Equal(Tuple.Create(1, "SlipPrinter", "Other"), Config(dir))
    End Sub
End Class
