' Entry module for a form-printing tool. Main builds file paths beside the executable, loads the
' binary config record and reads a registry activation value. It then opens a window or runs the
' one command named by the first argument, and returns FormStatusVal as the process exit code.
' Shared module fields carry state between steps: the config record, the form index that
' MakePrnFormIndex builds from the format file, and the item table that LoadPrnFormat fills for
' one form. MakePrnFormIndex must run before LoadPrnFormat, because it sets the printer offsets
' that LoadPrnFormat adds to every item position.
Imports System.IO
Imports System.Text
Imports System.Drawing.Text
Imports System.Reflection

Module Module1
    ''' <summary>
    ''' In trial mode, launches are counted in ConfigData.ProjectID, and Main compares that count
    ''' against LimitMode_NOS.
    ''' </summary>
    Friend Const LimitMode_NOP = 5 '制限モード突入までの起動回数
    Friend Const LimitMode_NOS = 300 '制限モード突入時直近で許す起動回数（10時間）
    Friend Const MaxFormIndex = 100 '最大フォーム数
    Friend Const MaxFormItem = 100 '最大フォーム内項目数
    Friend Const RegistryKeyName As String = "Software\DeliverySlip"
    Friend Const RegistrySubKeyName As String = "ACTIVE"
    Friend Const ApplicationActiveCode As String = "9021"
    ''' <summary>
    ''' FreeLimitCode and ProductNo are not read anywhere in this module.
    ''' </summary>
    Friend Const ProductNo = 2
    Friend Const FreeLimitCode = 20080129 '制限解除対応コード

    Friend ApplicationEnableFlag As Boolean  '使用許可キー
    Friend ApplicationTitle As String        '実行アプリケーション名
    Friend VersionNumber As String           'バージョン番号
    Friend FormStatusStr As String           '終了時の状態（文字）
    Friend FormStatusVal As Integer          '終了時の状態（コード）
    Friend CommandLine() As String           'コマンドラインをクローン
    Friend ApplicationStartDir As String
    Friend PrintFormatFile As String         '印刷定義ファイル
    Friend ListTempFile As String            '印刷用一時ファイル
    Friend PrinterSelectFile As String       'プリンター選択ファイル
    Friend ConfigFile As String              '環境設定ファイル
    Friend ConfigData As ConfigType          '環境設定ファイルデータ
    Friend FormSize As System.Drawing.SizeF  '用紙サイズ
    Friend FormOffsetX As Single 'フォームオフセットX
    Friend FormOffsetY As Single 'フォームオフセットY

    '配送伝票印刷レイアウト
    Friend NumberOfPrnForm As Integer '登録フォーム数
    Friend NumberOfPrnFormItem As Integer '登録フォーム内項目数
    Friend NowPrnFormName As String '登録フォーム名
    ''' <summary>
    ''' Arrays are declared with upper bound MaxFormIndex, so they have 101 slots, but the loaders
    ''' stop filling at 100 entries.
    ''' </summary>
    Friend PrnFormIndex(MaxFormIndex) As PrnFormIndexType '登録フォームインデックス
    Friend PrnFormData(MaxFormIndex) As PrnFormDataType '登録フォームデータ

    Friend PrinterOffsetX As Single 'プリンターオフセットＸ
    Friend PrinterOffsetY As Single 'プリンターオフセットＹ
    Friend PrinterPrintQuality As Integer 'プリンター印刷品質
    Friend PrinterFontName As String 'プリンターフォント
    Friend PaperData As System.Drawing.Printing.PaperSize() 'プリンター用紙選択
    Friend PrinterFont As Font 'プリンターフォントオブジェクト
    Friend YearBase As Integer '２桁年の基準西暦年

    '２重発行防止用
    Friend PrintPageCounter As Integer
    Friend PrnFormHeadChr As String
    Friend PrintContinueMode As Boolean

    Friend PrinterResolution As Printing.PrinterResolutionKind()
    Friend PrinterGraphics As System.Drawing.Graphics

    Friend PrintDataObject As Object
    Friend DataFindFlag As Boolean

    ''' <summary>
    ''' One entry per bracketed header in the format file. EntryPoint is the 1-based line number of
    ''' that header. HeadCharacter is the first character of the name. NumberOfData is only ever set
    ''' to 0 here.
    ''' </summary>
    Friend Structure PrnFormIndexType
        Dim FormName As String
        Dim EntryPoint As Integer
        Dim HeadCharacter As String
        Dim NumberOfData As Integer
    End Structure

    ''' <summary>
    ''' One item line of a form. LocX and LocY already include the printer offset from the init
    ''' line. Fields absent from the line stay 0 because the array is cleared before loading.
    ''' </summary>
    Friend Structure PrnFormDataType
        Dim LocX As Single
        Dim LocY As Single
        Dim PrnItem As String
        Dim FontSize As Single
        Dim Interval As Single
        Dim HypSpace As Single
        Dim LineInterval As Single
    End Structure

    ''' <summary>
    ''' Written to and read from the config file as one binary record with FileGet and FilePut, so
    ''' the field order defines the file layout.
    ''' </summary>
    Friend Structure ConfigType
        Dim ProjectID As Integer
        Dim PrinterName As String
        Dim FormName As String
        Dim FontName As String
    End Structure

    <STAThread()>
    Public Function Main(ByVal Commands() As String) As Integer
        Dim Vn As Integer
        Dim Ver As System.Diagnostics.FileVersionInfo
        Dim CommandName As String
        Dim RegData As Microsoft.Win32.RegistryKey
        Dim ProductKeyStr As String = Nothing
        Dim SttTime As DateTime
        Dim ExitTime As DateTime

        ' Every path is set here, before LoadConfigFile runs, because that routine and all command
        ' routines read these fields.
        ApplicationStartDir = Application.StartupPath + "\"
        PrintFormatFile = ApplicationStartDir + "Prnform.dat"
        ListTempFile = ApplicationStartDir + "ListData.tmp"
        PrinterSelectFile = ApplicationStartDir + "Printer.sel"
        ConfigFile = ApplicationStartDir + "Config.dat"
        CommandLine = DirectCast(Commands.Clone, String())

        ' Trimmed copies live in CommandLine. Commands(0) is still read untrimmed when choosing
        ' the command below.
        For Vn = 0 To CommandLine.GetUpperBound(0)
            CommandLine(Vn) = CommandLine(Vn).Trim
        Next

        Ver = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location)
        VersionNumber = "Ver. " + CStr(Ver.ProductMajorPart) + "." + CStr(Ver.ProductMinorPart) + "." _
         + CStr(Ver.ProductBuildPart) + "." + CStr(Ver.ProductPrivatePart)
        Ver = Nothing
        ApplicationTitle = "配送伝票印刷 " + VersionNumber

        LoadConfigFile()

        ' If the key or value is missing, the exception is swallowed and ProductKeyStr stays
        ' Nothing, which leaves the application in trial mode.
        Try
            RegData = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegistryKeyName)
            ProductKeyStr = CStr(RegData.GetValue(RegistrySubKeyName))
            RegData.Close()
        Catch ex As Exception

        End Try

        ' Pumps window messages for about 600 ms before going on.
        SttTime = Now
        ExitTime = SttTime.AddMilliseconds(600)
        Do
            Application.DoEvents()
        Loop While Now < ExitTime

        ApplicationEnableFlag = (ProductKeyStr = ApplicationActiveCode)

        If ApplicationEnableFlag = False Then
            ApplicationTitle = ApplicationTitle + " （試用モード）"
            ' The count is checked before it is incremented. With LimitMode_NOS at 300, a stored
            ' count of 300 still launches and saves 301, and the launch after that is refused.
            If ConfigData.ProjectID > LimitMode_NOS Then
                MessageBox.Show("起動制限に達しています。", "試用モード", MessageBoxButtons.OK)
                FormStatusVal = -1
                ' When the limit is reached, the control panel still opens with FormStatusVal set
                ' to -1, and -9 is returned without running any command.
                Application.Run(New ControlPanel)
                Return -9
            Else
                ConfigData.ProjectID += 1
                SaveConfigFile()
            End If
        End If

        Vn = 0
        FormStatusVal = 0
        ' With no arguments, the control panel opens and 0 is returned directly, which skips the
        ' temp-file cleanup below.
        If Commands.Length = 0 Then
            Application.Run(New ControlPanel)
            Return 0
        Else
            CommandName = Commands(0).ToLower()
            If CommandName = "prnrep" Then
                PrinterReportProc()
            ElseIf CommandName = "formrep" Then
                FormatReportProc()
            ElseIf CommandName = "prnsel" Then
                PrinterSelectProc()
            ElseIf CommandName = "formsel" Then
                FormatSelectProc()
            ElseIf CommandName = "itemrep" Then
                PrnFormItemReport()
            ElseIf CommandName = "formedit" Then
                Application.Run(New EditForm)
            ElseIf CommandName = "print" Then
                Application.Run(New PrintProcForm)
            ElseIf CommandName = "menu" Then
                Application.Run(New ControlPanel)
            Else
                ' Any unrecognised command name gives exit code -1. The command routines report
                ' their own failures the same way: -3 format file missing, -8 font not installed,
                ' -20 form name not found, -10 invalid printer, -6 report file not written.
                FormStatusVal = -1
            End If

        End If

        ' ListTempFile is removed after every command path that reaches this point.
        If File.Exists(ListTempFile) = True Then
            Kill(ListTempFile)
        End If

        Return FormStatusVal
    End Function

    '項目名一覧取得コマンド
    Sub PrnFormItemReport()
        Dim Res As String
        Dim Index As Integer
        Dim SelectFormName As String

        ' With only the command word given, the configured form is used.
        If CommandLine.Length = 1 Then
            SelectFormName = ConfigData.FormName
        Else
            SelectFormName = CommandLine(1)
        End If

        MakePrnFormIndex()

        ' A missing format file (-3) or a font that is not installed (-8) stops the command here.
        If FormStatusVal <> 0 Then Return

        For Index = 0 To NumberOfPrnForm - 1
            If PrnFormIndex(Index).FormName = SelectFormName Then
                Exit For
            End If
        Next

        ' When a VB For loop runs to completion, its counter ends at NumberOfPrnForm. That value
        ' therefore means no entry matched the name.
        If Index = NumberOfPrnForm Then
            FormStatusVal = -20
            Return
        End If

        LoadPrnFormat(SelectFormName)
        ' NowPrnFormName includes the brackets, so the first clipboard line reads like "[name]".
        Res = NowPrnFormName

        ' The upper bound is inclusive because NumberOfPrnFormItem holds the last index, not the
        ' count. A form with no items gives -1, so the loop body never runs.
        For Index = 0 To NumberOfPrnFormItem
            Res = Res + vbCrLf + PrnFormData(Index).PrnItem + ", " _
             + PrnFormData(Index).LocX.ToString + ", " + PrnFormData(Index).LocY.ToString _
             + ", " + PrnFormData(Index).FontSize.ToString + ", " + PrnFormData(Index).Interval.ToString _
             + ", " + PrnFormData(Index).HypSpace.ToString + ", " + PrnFormData(Index).LineInterval.ToString
        Next

        ' True keeps the text on the clipboard after the process exits, which matters because the
        ' process ends right after the command.
        Clipboard.SetDataObject(Res, True)
    End Sub

    'プリンター選択コマンド
    Sub PrinterSelectProc()
        Dim PS As System.Drawing.Printing.PrinterSettings

        If CommandLine.Length = 1 Then '古典
            ' Concatenating "" turns a Nothing name into an empty string before it goes to the
            ' clipboard.
            Clipboard.SetDataObject(ConfigData.PrinterName + "", True)
        Else
            PS = New System.Drawing.Printing.PrinterSettings

            ' Mono throws here for a name that is not installed, after taking it; IsValid then refuses it.
            Try
                PS.PrinterName = CommandLine(1)
            Catch ex As Exception
            End Try
            ' The name is stored in the config only if PrinterSettings accepts it as an installed
            ' printer. Otherwise the config is left unchanged.
            If PS.IsValid = False Then
                FormStatusVal = -10
            Else
                ConfigData.PrinterName = CommandLine(1)
                SaveConfigFile()
            End If
        End If
    End Sub

    'フォーマット選択コマンド
    Sub FormatSelectProc()
        Dim Index As Integer

        If CommandLine.Length = 1 Then '古典
            Clipboard.SetDataObject(ConfigData.FormName + "", True)
        Else
            ' The name must match a header in the format file exactly, including case, before it
            ' is saved as the default form.
            MakePrnFormIndex()
            If FormStatusVal <> 0 Then Return

            For Index = 0 To NumberOfPrnForm - 1
                If PrnFormIndex(Index).FormName = CommandLine(1) Then
                    Exit For
                End If
            Next

            If Index = NumberOfPrnForm Then
                FormStatusVal = -20
            Else
                ConfigData.FormName = CommandLine(1)
                SaveConfigFile()
            End If

        End If
    End Sub

    'プリンタレポートコマンド
    Sub PrinterReportProc()
        Dim PrinterList() As String = Nothing
        Dim ReportText As String = ""
        Dim MaxItem As Integer
        Dim Index As Integer
        Dim PrintStream As StreamWriter

        ' If no printers are installed, the list holds a single Nothing entry. VB string
        ' comparison treats Nothing as equal to "", so the check below skips it and ReportText
        ' stays empty.
        MakePrinterList(PrinterList)

        If PrinterList(0) <> "" Then
            MaxItem = PrinterList.GetUpperBound(0)

            For Index = 0 To MaxItem
                ReportText += PrinterList(Index)
                If Index <> MaxItem Then
                    ReportText += vbCrLf
                End If
            Next
        End If

        ' A second argument other than "clip" is taken as an output file path. That file is
        ' overwritten in the system default ANSI encoding.
        If CommandLine.Length = 1 OrElse CommandLine(1).ToLower() = "clip" Then
            Clipboard.SetDataObject(ReportText, True)
        Else
            Try
                PrintStream = New StreamWriter(CommandLine(1), False, Encoding.Default)
                PrintStream.Write(ReportText)
            Catch ex As Exception
                FormStatusVal = -6
            End Try
            If PrintStream IsNot Nothing Then PrintStream.Close()
        End If
    End Sub

    '印刷書式一覧レポートコマンド
    Sub FormatReportProc()
        Dim ReportText As String = ""
        Dim Index As Integer
        Dim PrintStream As StreamWriter

        ' The report lists only the form names, one per line, in the order their headers appear in
        ' the file.
        MakePrnFormIndex()
        If FormStatusVal <> 0 Then Return

        For Index = 0 To NumberOfPrnForm - 1
            If Index > 0 Then ReportText += vbCrLf
            ReportText += PrnFormIndex(Index).FormName
        Next

        If CommandLine.Length = 1 OrElse CommandLine(1).ToLower() = "clip" Then
            Clipboard.SetDataObject(ReportText, True)
        Else
            Try
                PrintStream = New StreamWriter(CommandLine(1), False, Encoding.Default)
                PrintStream.Write(ReportText)
            Catch ex As Exception
                FormStatusVal = -6
            End Try
            If PrintStream IsNot Nothing Then PrintStream.Close()
        End If
    End Sub

    '環境設定読み込み
    Sub LoadConfigFile()
        ' The record is rebuilt from defaults when the file is missing or cannot be read as a
        ' ConfigType.
        Dim EffectReset As Boolean = Not IO.File.Exists(ConfigFile)
        Dim RegData As Microsoft.Win32.RegistryKey
        Dim ProductKeyStr As String = Nothing

        If EffectReset = False Then
            Try
                FileOpen(1, ConfigFile, OpenMode.Binary, OpenAccess.Read)
                FileGet(1, ConfigData)
            Catch ex As Exception
                EffectReset = True
            End Try
            ' File number 1 must be closed here, before SaveConfigFile, because that routine opens
            ' the same number.
            FileClose(1)
        End If

        If EffectReset Then
            Try
                RegData = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegistryKeyName)
                ProductKeyStr = CStr(RegData.GetValue(RegistrySubKeyName))
                RegData.Close()
            Catch ex As Exception
            End Try

            ' Val gives 0 when the registry value is missing or not numeric, so a fresh config
            ' normally starts the trial launch count at 0.
            ConfigData.ProjectID = CInt(Val(ProductKeyStr))
            ConfigData.FormName = ""
            ConfigData.PrinterName = ""
            ConfigData.FontName = "ＭＳ 明朝"
            SaveConfigFile()
        End If
    End Sub

    '環境設定書き込み
    Sub SaveConfigFile()
        Try
            ' Any failure to write is swallowed silently, so callers cannot tell whether the count
            ' or selection was saved.
            FileOpen(1, ConfigFile, OpenMode.Binary, OpenAccess.Default, OpenShare.LockWrite)
            FilePut(1, ConfigData)
            FileClose(1)
        Catch ex As Exception

        End Try
    End Sub

    Sub MakePrnFormIndex()
        Dim TmpVal As String
        Dim Index As Integer
        Dim LineNo As Integer = 0
        Dim FindPrnDefineFlag As Integer
        Dim SearchFlag As Integer
        Dim DataReader As System.IO.StreamReader
        Dim TmpSplit As String()
        Dim TempFonts As InstalledFontCollection

        ' The index is cleared first so that entries from an earlier call do not survive when
        ' fewer headers are found.
        Array.Clear(PrnFormIndex, 0, PrnFormIndex.Length)

        If IO.File.Exists(PrintFormatFile) = False Then
            FormStatusVal = -3
            Return
        End If

        DataReader = New IO.StreamReader(PrintFormatFile, Encoding.Default, False)

        Index = 0
        FindPrnDefineFlag = 0
        ' The first pass reads header settings until both an init line (bit 1) and a year_base
        ' line (bit 2) have been seen, or until the file ends. Lines starting with ";" are
        ' skipped.
        Do
            TmpVal = DataReader.ReadLine
            If TmpVal Is Nothing Then Exit Do
            LineNo += 1
            TmpVal = TmpVal.Trim()

            If TmpVal.StartsWith(";") = False Then
                SearchFlag = InStr(1, TmpVal, "init:", CompareMethod.Text)
                If SearchFlag <> 0 Then
                    ' Mid is 1-based, so this keeps the text after "init:". For example,
                    ' "init:1.5,-2,1" gives offsets 1.5 and -2 and quality 1, and the font stays
                    ' at its default.
                    TmpVal = Mid(TmpVal, SearchFlag + 5)
                    TmpSplit = TmpVal.Split(","c)
                    SearchFlag = TmpSplit.GetUpperBound(0)
                    PrinterOffsetX = 0
                    PrinterOffsetY = 0
                    PrinterPrintQuality = 0
                    PrinterFontName = "ＭＳ ゴシック"

                    If SearchFlag > 0 Then
                        PrinterOffsetX = CSng(Val(TmpSplit(0)))
                        PrinterOffsetY = CSng(Val(TmpSplit(1)))
                    End If

                    If SearchFlag > 1 Then
                        PrinterPrintQuality = CInt(Val(TmpSplit(2)))
                        ' Values below 5 are mirrored around 2: 0 becomes 4, 1 becomes 3, 4
                        ' becomes 0, and -1 becomes 5. Values of 5 or more are kept as written.
                        If PrinterPrintQuality < 5 Then PrinterPrintQuality = 4 - PrinterPrintQuality
                    End If

                    If SearchFlag > 2 Then
                        PrinterFontName = TmpSplit(3).Trim()
                    End If

                    FindPrnDefineFlag = FindPrnDefineFlag Or &H1
                End If

                SearchFlag = InStr(1, TmpVal, "year_base:", CompareMethod.Text)
                If SearchFlag <> 0 Then
                    ' InStr returns a 1-based position, while Substring takes a 0-based index, so
                    ' position + 9 skips the 10 characters of "year_base:". For example,
                    ' "year_base:1950" gives 1950.
                    YearBase = CInt(Val(TmpVal.Substring(SearchFlag + 9)))
                    FindPrnDefineFlag = FindPrnDefineFlag Or &H2
                End If
            End If

        Loop While FindPrnDefineFlag <> 3

        TempFonts = New InstalledFontCollection()
        TmpVal = ""

        ' The printer font must exactly match the name of an installed font family. Otherwise
        ' status -8 is set, but form headers are still indexed.
        For SearchFlag = 0 To TempFonts.Families.GetUpperBound(0)
            If PrinterFontName = TempFonts.Families(SearchFlag).Name Then
                TmpVal = PrinterFontName
                Exit For
            End If
        Next

        If TmpVal = "" Then
            FormStatusVal = -8
        End If

        ' The second pass continues from where the first pass stopped. Any header that appeared
        ' before both settings lines were found is never indexed.
        Do
            TmpVal = DataReader.ReadLine
            If TmpVal Is Nothing Then Exit Do
            LineNo += 1

            TmpVal = TmpVal.Trim

            If TmpVal.StartsWith("[") Then
                With PrnFormIndex(Index)
                    ' Drops the first and last characters, so "[A4]" becomes "A4". EntryPoint
                    ' records the running line count at that header.
                    .FormName = Mid(TmpVal, 2, Len(TmpVal) - 2).Trim
                    .EntryPoint = LineNo
                    .HeadCharacter = .FormName.Substring(0, 1)
                    .NumberOfData = 0
                End With
                Index += 1
            End If
        Loop Until Index >= MaxFormIndex

        DataReader.Close()

        NumberOfPrnForm = Index
    End Sub

    Sub LoadPrnFormat(ByVal FormName As String)
        Dim tmpVal As String
        Dim Index As Integer
        Dim TmpSplit As String()
        Dim SplitCount As Integer
        Dim SeparatePoint As Integer
        Dim DataReader As IO.StreamReader
        Dim SizeNo As Integer
        Dim OffsetNo As Integer

        NowPrnFormName = ""
        Array.Clear(PrnFormData, 0, PrnFormData.Length)
        DataReader = New IO.StreamReader(PrintFormatFile, Encoding.Default, False)

        ' A form is found by a line that equals "[name]" after trimming. If no line matches, the
        ' routine returns with NowPrnFormName empty and NumberOfPrnFormItem at -1.
        FormName = "[" + FormName + "]"
        NumberOfPrnFormItem = -1

        'リーダーフォーマットを探す
        Do
            tmpVal = DataReader.ReadLine
            If tmpVal Is Nothing Then
                DataReader.Close()
                Exit Sub
            End If
        Loop While tmpVal.Trim() <> FormName

        Index = 0

        Do
            tmpVal = DataReader.ReadLine
            If tmpVal Is Nothing Then Exit Do

            ' Text after ";" is a comment, and tabs are removed entirely, not just trimmed.
            SeparatePoint = tmpVal.IndexOf(";"c)
            If SeparatePoint <> -1 Then
                tmpVal = tmpVal.Substring(0, SeparatePoint)
            End If
            tmpVal = tmpVal.Replace(vbTab, "")
            tmpVal = tmpVal.Trim()

            ' The next header ends this form's items.
            If tmpVal.StartsWith("[") Then Exit Do

            TmpSplit = tmpVal.Split(","c)
            SplitCount = TmpSplit.GetUpperBound(0)

            ' Lines with fewer than three comma fields are ignored. For example, "name, 10, 20, 9"
            ' stores item "name" at (10 + offset X, 20 + offset Y) with font size 9.
            If SplitCount >= 2 Then
                With PrnFormData(Index)
                    .PrnItem = TmpSplit(0).Trim()
                    .LocX = CSng(Val(TmpSplit(1))) + PrinterOffsetX
                    .LocY = CSng(Val(TmpSplit(2))) + PrinterOffsetY

                    If SplitCount > 2 Then .FontSize = CSng(Val(TmpSplit(3)))
                    ' A missing or zero font size defaults to 12.
                    If .FontSize = 0 Then .FontSize = 12

                    If SplitCount > 3 Then .Interval = CSng(Val(TmpSplit(4)))
                    If SplitCount > 4 Then .HypSpace = CSng(Val(TmpSplit(5)))
                    If SplitCount > 5 Then .LineInterval = CSng(Val(TmpSplit(6)))
                End With

                Index += 1
            End If

        Loop Until Index >= MaxFormItem

        DataReader.Close()
        NowPrnFormName = FormName
        NumberOfPrnFormItem = Index - 1

        ' The "size" and "offset" entries are ordinary item lines, found by name without regard to
        ' case. Their values therefore include the printer offset from the init line. If several
        ' exist, the first one wins, and if none exists the value stays 0.
        FormSize = New SizeF(0, 0)
        For SizeNo = 0 To NumberOfPrnFormItem
            If PrnFormData(SizeNo).PrnItem.ToLower = "size" Then
                FormSize.Height = PrnFormData(SizeNo).LocY
                FormSize.Width = PrnFormData(SizeNo).LocX
                Exit For
            End If
        Next

        FormOffsetX = 0
        FormOffsetY = 0

        For OffsetNo = 0 To NumberOfPrnFormItem
            If PrnFormData(OffsetNo).PrnItem.ToLower = "offset" Then
                FormOffsetX = PrnFormData(OffsetNo).LocX
                FormOffsetY = PrnFormData(OffsetNo).LocY
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the caller's array with the installed printer names in system order. With none
    ''' installed, it returns a one-element array whose entry is Nothing.
    ''' </summary>
    Sub MakePrinterList(ByRef ListArray() As String)
        Dim Index As Integer
        Dim HiPointer As Integer = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1

        If HiPointer < 0 Then
            ReDim ListArray(0)
        Else
            ReDim ListArray(HiPointer)
            For Index = 0 To HiPointer
                ListArray(Index) = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(Index).ToString
            Next
        End If
    End Sub


End Module
