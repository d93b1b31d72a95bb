''' <summary>
''' Prints shipping slips from tab-separated lines onto a paper size chosen to fit the slip, either
''' unattended from command-line arguments or interactively through the form. Both paths end in
''' ListPrintProc, which opens the data with the chosen character set, picks the paper, and calls
''' PrintDocument1.Print. Print then alternates two handlers: PrintQueryProc reads lines until it
''' has one record to print into ItemData, and PrintOutOneData draws each layout item of that record
''' through AddPrintForm. The shared FormStatusVal carries the outcome: 0 for success, a negative
''' code for a setup failure, or the 1-based number of the record where reading stopped.
''' </summary>
Public Class PrintProcForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

#End Region

    ''' <summary>
    ''' ListCounter counts every data record read so far, skipped ones included, and its value
    ''' becomes the error code when a record is rejected. PrintCounter counts only the records
    ''' actually sent to a page.
    ''' </summary>
    Private ListCounter, PrintCounter As Integer
    Private DataFile As IO.StreamReader
    ''' <summary>
    ''' Set False by PrintQueryProc when the data runs out, so that PrintOutOneData draws nothing
    ''' and ends the job.
    ''' </summary>
    Private PageWriteEnable As Boolean
    ''' <summary>
    ''' Set True when a job starts; if it is False when PrintQueryProc checks it, reading stops and
    ''' the record count is reported in FormStatusVal.
    ''' </summary>
    Private PrintProcFlag As Boolean
    Private LineCounter As Integer
    Private FileName As String
    Private PrintDataPointer As Integer
    ''' <summary>
    ''' Trimmed tab-separated fields of the record being printed: 0 is the date, 1 the delivery
    ''' date, 2 to 12 the text fields, and 13 onward free "mark:" and "opt:" entries.
    ''' </summary>
    Private ItemData() As String
    ''' <summary>
    ''' Requester name, postcode, address and phone from the latest "req:" line, used in place of
    ''' any record field 9 to 12 that holds "*".
    ''' </summary>
    Private ReqData(3) As String
    ''' <summary>
    ''' Taken at the start of each job; a record whose date field is "*" gets this day.
    ''' </summary>
    Private StartDate As Date
    ''' <summary>
    ''' StartIndex is the 1-based record number printing starts from. ProcLength is the number of
    ''' records to print, with 0 meaning no limit.
    ''' </summary>
    Private StartIndex, ProcLength As Integer
    ''' <summary>
    ''' Only the length of this array (13) is used here, as the minimum field count for a line to
    ''' count as a record.
    ''' </summary>
    Private ItemName() As String = {"Date", "Deli", "Rec_Name", "Rec_Post", "Rec_Adrs", _
                          "Rec_Phon", "Cnt_Name", "Cnt_Code", "Cnt_Pric", "Req_Name", _
                          "Req_Post", "Req_Adrs", "Req_Phon"}

    Private Sub PrintProcForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I, RecordCount, StartRecord As Integer
        Dim CharSet, ListFileName As String
        Dim Argument As Object

        ' The form is hidden at first so that an unattended run never shows it; only the manual
        ' path below calls Show.
        Me.Text = ApplicationTitle & "　印刷処理"
        Me.Hide()
        'コマンドパラメーターの検査
        CharSet = "D"
        ' Index 0 is skipped. Keys are matched case-insensitively, but the F= value and a bare
        ' argument are taken from the unchanged argument so that the file name keeps its case. A
        ' non-numeric S= or L= value becomes 0 through Val, which means "from the first record"
        ' and "no limit".
        For I = 1 To CommandLine.Length - 1 : Argument = CommandLine(I).ToUpper
            Select Case Mid(Argument, 1, 2)
                Case "S="
                    StartRecord = Val(Argument.Substring(2))
                Case "L="
                    RecordCount = Val(Argument.Substring(2))
                Case "C="
                    CharSet = Argument.Substring(2)
                Case "F="
                    ListFileName = CommandLine(I).Substring(2)
                Case Else
                    ListFileName = CommandLine(I)
            End Select
        Next

        ' An unassigned String is Nothing, which VB treats as equal to "", so a run with no file
        ' argument falls into manual mode.
        If ListFileName = "" Then
            'マニュアル印刷の実行
            Me.Show()
            ManualPrintProc()
            Exit Sub
        Else
            '自動印刷処理 ( 周期処理 の場合 )
            MakePrnFormIndex()
            ' A nonzero status from building the format index skips printing entirely, and the
            ' form closes with that status still set.
            If FormStatusVal = 0 Then
                ' Mono throws here for a name that is not installed, after taking it; IsValid then refuses it.
                Try
                    PrintDocument1.PrinterSettings.PrinterName = ConfigData.PrinterName         'プリンターの選択
                Catch ex As Exception
                End Try
                If PrintDocument1.PrinterSettings.IsValid = False Then
                    ' -10 means the configured printer is not usable.
                    FormStatusVal = -10
                Else
                    LoadPrnFormat(ConfigData.FormName)
                    ' The special name "clip" prints the clipboard text. That text is first saved
                    ' to ListTempFile as UTF-16 so that it can be read like any other list file,
                    ' which is why CharSet is forced to "U".
                    If ListFileName.ToLower = "clip" Then
                        'クリップボードの処理
                        Dim ClipData As String = CType(Clipboard.GetDataObject.GetData(DataFormats.UnicodeText, True), String)
                        Dim TempFile As New IO.StreamWriter(ListTempFile, False, System.Text.Encoding.Unicode)
                        Try
                            TempFile.Write(ClipData)
                        Catch ex As Exception
                            TempFile.Close()
                            ' -6 means the clipboard text could not be written to the temporary
                            ' file.
                            FormStatusVal = -6
                            Me.Close()
                            Exit Sub
                        End Try
                        TempFile.Close()
                        ListFileName = ListTempFile
                        CharSet = "U"
                    Else
                        ' -7 means the named list file does not exist.
                        If IO.File.Exists(ListFileName) = False Then FormStatusVal = -7 : Me.Close() : Exit Sub
                    End If
                    If CharSet = "U" OrElse CharSet = "S" OrElse _
                        CharSet = "8" OrElse CharSet = "D" OrElse _
                        CharSet <> "J" OrElse CharSet <> "E" Then
                        StartDate = Now
                        ' An unrecognised C= code is rejected inside ListPrintProc with -5.
                        ListPrintProc(ListFileName, CharSet, StartRecord, RecordCount)
                    Else
                        FormStatusVal = -5
                    End If
                End If
            End If
        End If
        ' In unattended mode the form closes after one job, and FormStatusVal holds the outcome.
        Me.Close()
    End Sub

    Private Sub DefPrinterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefPrinterSet.Click
        ' Saves the printer picked in the list as the default that unattended runs use.
        ConfigData.PrinterName = PrinterSelect.SelectedItem
        SaveConfigFile()
        MessageBox.Show(ConfigData.PrinterName & "を" & vbCrLf & "標準のプリンターに設定しました。", "処理終了の通知", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub DefFormSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefFormSet.Click
        ' Saves the selected layout as the default form that unattended runs load.
        ConfigData.FormName = FormSelect.SelectedItem
        SaveConfigFile()
        MessageBox.Show(ConfigData.FormName & "を" & vbCrLf & "標準の伝票様式に設定しました。", "処理終了の通知", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '全てのイベント処理
    Private Sub CloseCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCommand.Click
        Me.Close()
    End Sub

    Private Sub PrintCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintCommand.Click
        ' The status is cleared so that a code left by an earlier job is not reported again.
        FormStatusVal = 0
        Try
            ' Setting a name that is not installed may throw or may be accepted; either way
            ' IsValid below decides whether printing goes ahead.
            PrintDocument1.PrinterSettings.PrinterName = PrinterSelect.SelectedItem      'プリンターの選択
        Catch ex As Exception
        End Try
        If PrintDocument1.PrinterSettings.IsValid = False Then
            MessageBox.Show("プリンターが無効です", "プリンターエラーの通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' The layout must be loaded before ListPrintProc, because PrinterInitialize sizes the
            ' paper from it.
            LoadPrnFormat(FormSelect.SelectedItem)   '様式の選択
            StartDate = Now
            If ClipBoardCheck.Checked Then
                'クリップボードの処理
                Dim ClipData As String = CType(Clipboard.GetDataObject.GetData(DataFormats.UnicodeText, True), String)
                Dim TempFile As New IO.StreamWriter(ListTempFile, False, System.Text.Encoding.Unicode)
                Try
                    TempFile.Write(ClipData)
                Catch ex As Exception
                    TempFile.Close()
                    FormStatusVal = -6
                    ' This clipboard failure sets -6 and returns before the error message below,
                    ' so nothing is shown to the user.
                    Exit Sub
                End Try
                TempFile.Close()
                ListPrintProc(ListTempFile, "U", StartRecNo.Value, PrintLen.Value)
            Else
                If IO.File.Exists(TargetFileLabel.Text) = False Then MessageBox.Show("指定のファイルが存在しません。", "", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
                ' The encoding code is the single character at position 11 of the selected list
                ' entry, so every entry in CharCodeSelect must keep its code letter at that
                ' position.
                Me.ListPrintProc(TargetFileLabel.Text, CharCodeSelect.SelectedItem.substring(11, 1), StartRecNo.Value, PrintLen.Value)
            End If
            ' A positive value here is the number of the record that stopped the job; a negative
            ' value is a setup error code.
            If FormStatusVal <> 0 Then MessageBox.Show("エラー： " & FormStatusVal.ToString, "エラー発生の通知", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    Private Sub FileOpenCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOpenCommand.Click
        If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
        TargetFileLabel.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub CharCodeSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharCodeSelect.SelectedIndexChanged
        If IO.File.Exists(TargetFileLabel.Text) = False Then Exit Sub
        ' Changing the encoding re-reads the file so that the preview shows it decoded the new
        ' way.
        DataViewCommand_Click(Nothing, Nothing)
    End Sub

    Private Sub DataViewCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataViewCommand.Click
        ' Shows the raw source text in DataView, decoded the same way ListPrintProc would decode
        ' it, so the user can check the encoding before printing.
        Dim CharSet As Object

        If ClipBoardCheck.Checked Then
            DataView.Text = Clipboard.GetDataObject.GetData(DataFormats.UnicodeText, True)
        Else
            If IO.File.Exists(TargetFileLabel.Text) = False Then MessageBox.Show("指定のファイルが存在しません。", "", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            CharSet = CharCodeSelect.SelectedItem.substring(11, 1)

            If CharSet = "D" Then
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.Default)
            ElseIf CharSet = "U" Then
                ' For UTF-16 and UTF-8 a byte-order mark in the file overrides the named encoding;
                ' the other code pages are read without that detection.
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.Unicode, True)
            ElseIf CharSet = "8" Then
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.UTF8, True)
            ElseIf CharSet = "S" Then
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.GetEncoding("Shift_JIS"))
            ElseIf CharSet = "J" Then
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.GetEncoding("ISO-2022-JP"))
            ElseIf CharSet = "E" Then
                DataFile = New System.IO.StreamReader(TargetFileLabel.Text, System.Text.Encoding.GetEncoding("EUC-JP"))
            End If

            DataView.Text = DataFile.ReadToEnd : DataFile.Close() : Exit Sub
        End If
    End Sub

    Private Sub ClipBoardCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipBoardCheck.CheckedChanged
        FileOpenCommand.Enabled = Not (ClipBoardCheck.Checked)
        CharCodeSelect.Enabled = Not (ClipBoardCheck.Checked)
        ' Clearing the file name ensures that the file-existence checks fail if the clipboard
        ' option is turned off again without choosing a new file.
        If ClipBoardCheck.Checked Then TargetFileLabel.Text = ""
    End Sub

    Private Sub ManualPrintProc()
        Dim MsgData() As String
        Dim I, SelectPoint As Integer
        Dim PrinterIndex As Integer

        MakePrnFormIndex()      '様式インデックスの作成
        ' -8 means the configured printer font was not found. The form still opens after the
        ' warning, so the user can see the problem.
        If FormStatusVal = -8 Then
            FontErrorInfo.Show()
            MessageBox.Show(PrinterFontName & vbCrLf & vbCrLf & "指定のフォントが見当たりません。", "フォント指定エラーの通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        MakePrinterList(MsgData)          'プリンター一覧の作成
        ' An empty first entry from MakePrinterList means no printers are installed, and a
        ' placeholder is listed in their place.
        If MsgData(0) = "" Then
            PrinterSelect.Items.Add("プリンターがありません")
        Else
            PrinterSelect.Items.AddRange(MsgData)
        End If
        ' IndexOf searches the list returned by MakePrinterList, which matches the order of the
        ' combo box entries, so the index can be used directly as SelectedIndex.
        PrinterIndex = Array.IndexOf(MsgData, ConfigData.PrinterName)        '登録されたプリンター名を検索
        If PrinterIndex < 0 Then                                            '見つけた場合、そのプリンターを選択する
            PrinterSelect.SelectedIndex = 0                                     '見つからない場合初期値の最上位を選択する
        Else
            PrinterSelect.SelectedIndex = PrinterIndex
        End If

        SelectPoint = 0
        If NumberOfPrnForm = 0 Then       ' 登録されてなかったとき
            FormSelect.Items.Add("様式データがありません。")
        Else
            For I = 0 To NumberOfPrnForm - 1
                FormSelect.Items.Add(PrnFormIndex(I).FormName)
                ' If several layouts share the configured name, the last one is selected; if none
                ' matches, the first is selected.
                If PrnFormIndex(I).FormName = ConfigData.FormName Then SelectPoint = I
            Next
        End If
        FormSelect.SelectedIndex = SelectPoint
        CharCodeSelect.SelectedIndex = 0
    End Sub

    Private Sub ListPrintProc(ByRef ListFile As String, ByVal ChrSet As String, Optional ByVal StartI As Integer = 1, Optional ByVal PLength As Integer = 0)
        ' PrintContinueMode is the flag the page events use to decide whether more pages follow,
        ' so it must be True before Print starts.
        PrintContinueMode = True
        PrintProcFlag = True

        Select Case ChrSet.ToUpper
            Case "U"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.Unicode, True)
            Case "8"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.UTF8, True)
            Case "S"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Case "D"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.Default)
            Case "J"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.GetEncoding("ISO-2022-JP"))
            Case "E"
                DataFile = New System.IO.StreamReader(ListFile, System.Text.Encoding.GetEncoding("EUC-JP"))
            Case Else
                ' -5 means the character-set code is not one of U, 8, S, D, J or E.
                FormStatusVal = -5
                Exit Sub
        End Select

        PrinterInitialize()
        ' A paper-selection failure (for example -11 when no size fits and there is no A4) returns
        ' before any page is produced.
        If FormStatusVal <> 0 Then DataFile.Close() : Exit Sub

        ListCounter = 0
        StartIndex = StartI
        ' For example, StartI 3 with PLength 2 skips records 1 and 2 and prints records 3 and 4.
        ProcLength = PLength
        PrintCounter = 0
        Try
            ' Print runs synchronously, raising QueryPageSettings and then PrintPage for each page
            ' until HasMorePages is False. -12 means the print call itself threw.
            PrintDocument1.Print()
        Catch ex As Exception
            FormStatusVal = -12
        End Try
        DataFile.Close()
    End Sub

    ''' <summary>
    ''' Runs before every page and leaves ItemData holding the next record to print. Keyword lines
    ''' ("form:", "req:") and lines with fewer than 13 fields are used or passed over inside the
    ''' loop without producing a page.
    ''' </summary>
    Private Sub PrintQueryProc(ByVal sendr As Object, ByVal qev As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        Dim Command, MsgData As String
        Dim I As Integer
        Dim ParsedDate As Date

        PageWriteEnable = True
        If PrintContinueMode = True Then
            Do
                ' Lets pending UI events run between lines so that a stop request can change
                ' PrintProcFlag before the next record.
                Application.DoEvents()
                '印刷中止がボタンから指定された場合
                If PrintProcFlag = False Then
                    FormStatusVal = ListCounter
                    Exit Sub
                End If

                '印字用データをバッファから取り出す
                MsgData = DataFile.ReadLine
                If MsgData Is Nothing Then
                    PageWriteEnable = False
                    Exit Sub
                Else
                    ' A literal backslash-n in the data becomes a carriage return, which
                    ' AddPrintForm later splits on to print a field over several lines.
                    MsgData = MsgData.Replace("\n", ControlChars.Cr)
                    ItemData = MsgData.Split(ControlChars.Tab)

                    For I = 0 To ItemData.GetUpperBound(0)
                        ItemData(I) = ItemData(I).Trim
                    Next

                    ' Only the first field is lowercased for the keyword test, so "FORM:" and
                    ' "form:" both work.
                    Command = ItemData(0).ToLower
                    Select Case Command
                        Case "form:"
                            LoadPrnFormat(ItemData(1))
                            ' A negative item count means the layout named on the "form:" line did
                            ' not load. Before the first record the error still names record 1, as 0
                            ' would mean success.
                            If NumberOfPrnFormItem < 0 Then FormStatusVal = Math.Max(ListCounter, 1) : Exit Sub       '様式ファイルの読込
                        Case "req:"
                            ' A "req:" line needs the keyword plus four values; a shorter one
                            ' stops the job and reports the current record number, with 1 as the
                            ' minimum.
                            If ItemData.Length > 4 Then
                                ReqData(0) = ItemData(1)
                                ReqData(1) = ItemData(2)
                                ReqData(2) = ItemData(3)
                                ReqData(3) = ItemData(4)
                            Else
                                FormStatusVal = Math.Max(ListCounter, 1) : Exit Sub
                            End If
                        Case Else
                            'キーワードでない場合
                            If ItemData.Length >= ItemName.Length Then
                                ListCounter += 1
                                ' Skipped records still go through ListCounter, so StartIndex
                                ' always counts from the first record of the file.
                                If ListCounter >= StartIndex Then   '選択開始位置(デフォルトは1)より小さい場合スキップする
                                    'レコード数のチェックを行う
                                    '開始日の定型文データの場合
                                    If ItemData(0) <> "" Then
                                        If ItemData(0) = "*" Then
                                            ' The "*" is replaced by the job's start date as a
                                            ' short date string, so the delivery-date step below
                                            ' and AddPrintForm can parse it like any typed date.
                                            ItemData(0) = StartDate.ToShortDateString
                                        Else
                                            Try
                                                ParsedDate = DateValue(ItemData(0))
                                            Catch ex As Exception
                                                ' An unparseable date stops the job, and the
                                                ' record's 1-based number becomes the error code.
                                                FormStatusVal = ListCounter : Exit Sub
                                            End Try
                                        End If
                                    End If

                                    If ItemData(1) <> "" Then
                                        If ItemData(1).IndexOf("+"c) <> -1 Then
                                            ' A delivery field containing "+" is read as a day
                                            ' offset from the date field: "+3" gives three days
                                            ' after it through Val. If the date field is empty,
                                            ' the delivery date becomes empty too.
                                            ItemData(1) = If(ItemData(0) = "", "", DateValue(ItemData(0)).AddDays(Val(ItemData(1))).ToShortDateString)
                                        Else
                                            Try
                                                ParsedDate = DateValue(ItemData(1))
                                            Catch ex As Exception
                                                FormStatusVal = ListCounter : Exit Sub
                                            End Try
                                        End If
                                    End If

                                    PrintCounter += 1
                                    ' The record that reaches the limit is still printed on this
                                    ' page; clearing PrintContinueMode makes PrintOutOneData
                                    ' report no further pages. With ProcLength 3, records 1 and 2
                                    ' continue and record 3 ends the job, so exactly three are
                                    ' printed.
                                    If ProcLength <> 0 AndAlso PrintCounter >= ProcLength Then
                                        PrintContinueMode = False
                                        Exit Sub
                                    End If
                                    Exit Sub
                                End If
                            End If
                    End Select
                End If
            Loop
        Else
            ' After the final record the next page query only sets these shared flags and reads
            ' nothing.
            PrintPageCounter = 1
            DataFindFlag = True
            Exit Sub
        End If
    End Sub

    Private Sub PrintOutOneData(ByVal sender As Object, ByVal SystemEvent As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim I As Integer

        ' And binds tighter than OrElse, so the last test is (ApplicationEnableFlag = False And
        ' PrintCounter > 5): when that flag is off, output ends once a sixth record is reached.
        If PageWriteEnable = False OrElse FormStatusVal <> 0 OrElse ApplicationEnableFlag = False And PrintCounter > 5 Then
            SystemEvent.HasMorePages = False : Exit Sub
        End If

        SystemEvent.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' Stored in a shared field because AddPrintForm and PrnSetMessageProc draw through it
        ' rather than through the event arguments.
        PrinterGraphics = SystemEvent.Graphics

        ' The loop runs to NumberOfPrnFormItem inclusive, so that value is used as the last index
        ' of PrnFormData, not as a count.
        For I = 0 To NumberOfPrnFormItem
            AddPrintForm(PrnFormData(I).LocX + FormOffsetX, _
                         PrnFormData(I).LocY + FormOffsetY, _
                         PrnFormData(I).PrnItem, _
                         PrnFormData(I).FontSize, PrnFormData(I).Interval, _
                         PrnFormData(I).HypSpace, PrnFormData(I).LineInterval)
        Next

        ' Printing continues until PrintQueryProc clears PrintContinueMode after the final record.
        SystemEvent.HasMorePages = PrintContinueMode
    End Sub
    '印刷一端が終了

    Private Sub PrinterInitialize()
        Dim I, BestIndex300, BestIndex350, BestIndex400, BestIndex200 As Integer
        Dim BestIndex500, BestIndex550, BestIndex600, BestIndex650, BestIndex700, BestIndex750, BestIndex800, FitIndex, BestIndex900, BestIndex1000 As Integer
        Dim BestIndexA4, BestIndex450 As Integer
        Dim SetIndex As Integer
        Dim GetPrinterInfo As System.Drawing.Printing.PaperSize
        Dim SlipWidth, SlipHeight As Integer

        BestIndex300 = -1 : BestIndex350 = -1 : BestIndex400 = -1 : BestIndex200 = -1 : BestIndex500 = -1
        BestIndex550 = -1 : BestIndex600 = -1 : BestIndex650 = -1 : BestIndex700 = -1 : BestIndex750 = -1
        BestIndex800 = -1 : FitIndex = -1 : BestIndex900 = -1 : BestIndex1000 = -1
        BestIndexA4 = -1 : BestIndex450 = -1

        ' PaperData is filled in the same order as PrinterSettings.PaperSizes, so an index found
        ' here also selects the matching entry from PaperSizes.
        ReDim PaperData(PrintDocument1.PrinterSettings.PaperSizes.Count - 1)
        For Each GetPrinterInfo In PrintDocument1.PrinterSettings.PaperSizes
            PaperData(I) = GetPrinterInfo
            I += 1
        Next

        ' PaperSize dimensions are in hundredths of an inch, so these lines turn millimetres into
        ' that unit. For example, a width of 216 gives (190 x 1000 / 254) = 748.03, stored as 748;
        ' a height of 102 gives 393.7, stored as 394.
        SlipWidth = (FormSize.Width - 26) * 1000 / 254
        SlipHeight = (FormSize.Height - 2) * 1000 / 254
        For I = 0 To PaperData.GetUpperBound(0)
            ' Only paper at least as wide as the slip is considered. For each listed height the
            ' last qualifying paper wins.
            If PaperData(I).Width >= SlipWidth Then     'Widthが伝票サイズを超えるものが対象
                Select Case PaperData(I).Height
                    Case 200
                        BestIndex200 = I
                    Case 300
                        BestIndex300 = I
                    Case 350
                        BestIndex350 = I
                    Case 500
                        BestIndex500 = I
                    Case 550
                        BestIndex550 = I
                    Case 600
                        BestIndex600 = I
                    Case 650
                        BestIndex650 = I
                    Case 700
                        BestIndex700 = I
                    Case 750
                        BestIndex750 = I
                    Case 800
                        BestIndex800 = I
                    Case 900
                        BestIndex900 = I
                    Case 1000
                        BestIndex1000 = I
                    Case 400
                        BestIndex400 = I
                    Case 450
                        BestIndex450 = I
                End Select
                If PaperData(I).Kind = Drawing.Printing.PaperKind.A4 Then
                    BestIndexA4 = I
                End If
                ' A paper counts as a fit when its height is strictly between SlipHeight and
                ' SlipHeight + 16. The last such paper in the list wins, and a fit overrides the
                ' fixed table below.
                If PaperData(I).Height > SlipHeight AndAlso PaperData(I).Height < SlipHeight + 16 Then
                    FitIndex = I
                End If
            End If
        Next

        '用紙の選択 ( サイズに合わせる場合 )
        SetIndex = -1
        If FitIndex <> -1 Then
            SetIndex = FitIndex
        Else
            ' This table is used only when nothing fits closely: each range of slip height takes
            ' the paper of one fixed height. For example, a height of 102 falls under 103 and
            ' takes a paper 400 high. A height above 255, or a missing paper of the chosen height,
            ' leaves -1 and falls through to A4.
            Select Case FormSize.Height
                Case Is <= 52 : SetIndex = BestIndex200
                Case Is <= 78 : SetIndex = BestIndex300
                Case Is <= 90 : SetIndex = BestIndex350
                Case Is <= 103 : SetIndex = BestIndex400
                Case Is <= 116 : SetIndex = BestIndex450
                Case Is <= 128 : SetIndex = BestIndex500
                Case Is <= 141 : SetIndex = BestIndex550
                Case Is <= 153 : SetIndex = BestIndex600
                Case Is <= 167 : SetIndex = BestIndex650
                Case Is <= 179 : SetIndex = BestIndex700
                Case Is <= 192 : SetIndex = BestIndex750
                Case Is <= 205 : SetIndex = BestIndex800
                Case Is <= 230 : SetIndex = BestIndex900
                Case Is <= 255 : SetIndex = BestIndex1000
            End Select
        End If

        '用紙の選択処理
        If SetIndex <> -1 Then
            PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes(SetIndex)     '用紙を選択する
        Else
            '用紙がサイズがない場合の対症療法
            SetA4Size(BestIndexA4)
        End If

        PrintPageCounter = 0
        '基本システムデータの設定
        With PrintDocument1
            .DocumentName = "伝票出力"                   '印刷時利用される説明を設定
            .DefaultPageSettings.PrinterResolution _
                = .PrinterSettings.PrinterResolutions.Item(PrinterPrintQuality)
            .PrinterSettings.Copies = 1                              '印刷部数１に設定
            .DefaultPageSettings.Landscape = False                   '縦向きに印刷
            ' Margins are zero because layout positions are absolute millimetres from the page
            ' corner, adjusted only by FormOffsetX and FormOffsetY.
            .DefaultPageSettings.Margins = New Drawing.Printing.Margins(0, 0, 0, 0)
        End With
    End Sub

    Private Sub SetA4Size(ByVal A4Flag As Integer)
        ' -11 means no paper fits the slip and the printer lists no A4 size wide enough.
        If A4Flag = -1 Then FormStatusVal = -11 : Exit Sub
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Item(A4Flag)
    End Sub

    ''' <summary>
    ''' Turns one layout item into text from the current ItemData and draws it at (X, Y) in
    ''' millimetres. The item key selects a record field, a date part, a mark, an option value, or
    ''' else the key itself is printed as fixed text.
    ''' </summary>
    Private Sub AddPrintForm(ByVal X As Single, ByVal Y As Single, ByVal StrData As String, Optional ByVal FontSize As Single = 10, Optional ByVal Interval As Single = 0, Optional ByVal HypSpace As Single = 0, Optional ByVal LineInterval As Single = 0)
        Dim I As Integer
        Dim Ypos As Single
        Dim MsgData As String
        Dim Lines() As String
        Dim LastField, LineIndex As Integer
        Dim LineSpace As Single

        Dim MsgPtr As Integer
        Dim ItemKey As String
        Dim DateVal As Integer
        Dim DT As Date


        LastField = ItemData.GetUpperBound(0)

        MsgData = ""
        ItemKey = StrData.ToLower       'itemdataのデータを全て小文字に統一
        Select Case ItemKey
            ' "size" and "offset" entries describe the layout rather than print anything, so they
            ' give empty text and are skipped below.
            Case "size"
                MsgData = ""
            Case "offset"
                MsgData = ""

            Case "date_yy"
                If ItemData(0) <> "" Then
                    DT = DateValue(ItemData(0))
                    MsgData = DT.ToString("yy")
                End If
            Case "date_yyyy"
                If ItemData(0) <> "" Then
                    DT = DateValue(ItemData(0))
                    MsgData = DT.ToString("yyyy")
                End If
            Case "date_ww"      '出荷年を和暦で表示（西暦表示に非対応）
                If ItemData(0) <> "" Then
                    DT = DateValue(ItemData(0))
                    ' Year minus YearBase plus 1, so the year equal to YearBase prints as " 1".
                    ' PadLeft(2) keeps one-digit values two characters wide, so month 3 prints "
                    ' 3".
                    DateVal = DT.Year - YearBase + 1
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "date_mm"
                If ItemData(0) <> "" Then
                    DT = DateValue(ItemData(0))
                    DateVal = DT.Month
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "date_dd"
                If ItemData(0) <> "" Then
                    DT = DateValue(ItemData(0))
                    DateVal = DT.Day
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "deli_yy"
                If ItemData(1) <> "" Then
                    DT = DateValue(ItemData(1))
                    MsgData = DT.ToString("yy")
                End If
            Case "deli_yyyy"
                If ItemData(1) <> "" Then
                    DT = DateValue(ItemData(1))
                    MsgData = DT.ToString("yyyy")
                End If
            Case "deli_ww"      '出荷年を和暦で表示（西暦表示に非対応）
                If ItemData(1) <> "" Then
                    DT = DateValue(ItemData(1))
                    DateVal = DT.Year - YearBase + 1
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "deli_mm"
                If ItemData(1) <> "" Then
                    DT = DateValue(ItemData(1))
                    DateVal = DT.Month
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "deli_dd"
                If ItemData(1) <> "" Then
                    DT = DateValue(ItemData(1))
                    DateVal = DT.Day
                    MsgData = DateVal.ToString.PadLeft(2)
                End If
            Case "rec_name" : MsgData = ItemData(2)
            Case "rec_post" : MsgData = ItemData(3)
            Case "rec_adrs" : MsgData = ItemData(4)
            Case "rec_phon" : MsgData = ItemData(5)
            Case "cnt_name" : MsgData = ItemData(6)
            Case "cnt_code" : MsgData = ItemData(7)
            Case "cnt_pric" : MsgData = ItemData(8)
            ' A "*" in a requester field means the value from the last "req:" line is used
            ' instead.
            Case "req_name" : If ItemData(9) = "*" Then MsgData = ReqData(0) Else MsgData = ItemData(9)
            Case "req_post" : If ItemData(10) = "*" Then MsgData = ReqData(1) Else MsgData = ItemData(10)
            Case "req_adrs" : If ItemData(11) = "*" Then MsgData = ReqData(2) Else MsgData = ItemData(11)
            Case "req_phon" : If ItemData(12) = "*" Then MsgData = ReqData(3) Else MsgData = ItemData(12)

            Case Else
                '文字の処理が上記以外の場合
                If ItemKey.IndexOf("mark:") <> -1 Then
                    For I = 13 To LastField
                        If ItemKey = ItemData(I).ToLower Then MsgData = "○"
                    Next
                ElseIf ItemKey.IndexOf("opt:") <> -1 Then        'オプション欄の処理
                    For I = 13 To LastField
                        If ItemData(I).ToLower.IndexOf(ItemKey) <> -1 Then
                            MsgPtr = ItemData(I).IndexOf("=")
                            If MsgPtr < ItemData(I).Length - 1 Then MsgData = ItemData(I).Substring(MsgPtr + 1)
                        End If
                    Next
                Else
                    ' Any other key is fixed text and is printed with its original case.
                    MsgData = StrData
                End If
        End Select

        If MsgData.Trim = "" Then Exit Sub      '印字用データの長さが０の場合脱出
        MsgData = ReplaceHyphen(MsgData, HypSpace)
        ' The font is rebuilt for each item because every item can have its own size; the previous
        ' one is disposed first so fonts do not pile up over a long job.
        If PrinterFont IsNot Nothing Then PrinterFont.Dispose()
        PrinterFont = New Drawing.Font(PrinterFontName, FontSize)    'フォント設定
        Lines = MsgData.Split(ControlChars.Cr)
        LineIndex = Lines.GetUpperBound(0)
        Select Case LineIndex
            Case -1, 0
                PrnSetMessageProc(X, Y, MsgData, Interval, HypSpace)
            Case Else
                If LineInterval = 0 Then
                    ' With no fixed line interval, the line step is the measured height of one
                    ' full-width character in the current font, in millimetres because PageUnit
                    ' was set to millimetres.
                    LineSpace = PrinterGraphics.MeasureString("正", PrinterFont).Height
                Else
                    LineSpace = LineInterval       '行間を字間にする
                End If
                For I = 0 To LineIndex
                    Ypos = Y + LineSpace * I
                    MsgData = Lines(I)
                    PrnSetMessageProc(X, Ypos, MsgData, Interval, HypSpace)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' HypSpace 0 leaves hyphens as they are. -1 turns ASCII and full-width hyphens into matching
    ''' spaces. -2 removes them. Any other value replaces both with Chr(29), which PrnSetMessageProc
    ''' prints as a gap of HypSpace millimetres.
    ''' </summary>
    Private Function ReplaceHyphen(ByRef Msg As String, ByVal HypSpace As Single) As String
        Select Case HypSpace
            Case 0 : Return Msg
            Case -1 : Return Msg.Replace("-", " ").Replace("－", "　")
            Case -2 : Return Msg.Replace("-", "").Replace("－", "")
            Case Else : Return Msg.Replace("-", Chr(29)).Replace("－", Chr(29))
        End Select
    End Function

    Private Sub PrnSetMessageProc(ByVal LocX As Single, ByVal LocY As Single, ByVal MsgData As String, ByVal Interval As Single, ByVal HypSpace As Single)
        Dim I As Integer
        Dim PrintStr As String

        ' 最初に文字間隔を空ける印刷処理でない場合、文字列を一括印刷
        If Interval = 0 AndAlso MsgData.IndexOf(Chr(29)) = -1 Then
            PrinterGraphics.DrawString(MsgData, PrinterFont, Drawing.Brushes.Black, LocX, LocY)
        Else        '文字間隔を開ける印刷か、ハイフン処理を行う印刷の場合
            For I = 0 To MsgData.Length - 1
                PrintStr = MsgData.Substring(I, 1)
                If PrintStr = Chr(29) Then
                    ' The marker itself is not drawn; it only moves the pen by HypSpace.
                    LocX += HypSpace
                Else
                    PrinterGraphics.DrawString(PrintStr, PrinterFont, Drawing.Brushes.Black, LocX, LocY)
                    If Interval = 0 Then
                        ' With no fixed spacing, each character advances by its own measured
                        ' width.
                        LocX += PrinterGraphics.MeasureString(PrintStr, PrinterFont).Width  '１文字単位で印字するときの文字間隔
                    Else
                        LocX += Interval
                    End If
                End If
            Next
        End If

    End Sub

End Class
