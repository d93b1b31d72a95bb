Imports System.Text
Imports System.Threading

' Unattended printing (print FILE|clip) onto the stand-in slip printer, read back from its PDFs.
Public Class PrintTests
    ''' <summary>
    ''' UTF-8 without a byte order mark, for the data files that Print declares as C=8.
    ''' </summary>
    Private Shared ReadOnly Utf8 As New UTF8Encoding(False)

    ' A record of the 13 fields, then any mark: and opt: fields.
    Private Shared Function Rec(name As String, Optional dates As String = "2026/12/15" & vbTab & "2026/12/17",
                                Optional req As String = "Q1" & vbTab & "200-0002" & vbTab & "QADRS" & vbTab & "06",
                                Optional extra As String = "") As String
        ' 2 date fields, the name, 6 fixed values and 4 req fields make the 13. Extra is appended
        ' after a tab only when it is given.
        Return dates & vbTab & name & vbTab & "100-0001" & vbTab & "ADRS" & vbTab & "03" & vbTab & "CNT" &
            vbTab & "C1" & vbTab & "100" & vbTab & req & If(extra = "", "", vbTab & extra)
    End Function

    ' What the Test layout prints for Rec(name), down to cnt_code.
    Private Shared Function Head(name As String, Optional dates As String = "2026 12 15 2026 12 17") As String()
        ' Splits on spaces, so with the defaults Head("R1") is 2026, 12, 15, 2026, 12, 17, R1,
        ' 100-0001, C1. That is nine tokens with the name at index 6, which other tests read as
        ' p(6).
        Return (dates & " " & name & " 100-0001 C1").Split(" "c)
    End Function

    Private Shared Function Print(dir As String, ParamArray lines As String()) As Integer
        Dim data = Path.Combine(dir, "list.txt")
        WriteData(data, Utf8, lines)
        ' Cleared before each run so that Pages finds exactly one new PDF.
        ClearPdfs()
        Return Run(dir, "print", data, "C=8")
    End Function

    <Fact>
    Public Sub PrintsOneSlipPerRecordOnTheWidePaperOfTheSlipHeight()
        ' Uses the shipped layout file instead of the test file that PrintCopy takes by default.
        Dim dir = PrintCopy("Slip10x4.5", Path.Combine(BinDir, "Prnform.dat"))
        Assert.Equal(0, Print(dir, Rec("YAMADA"), Rec("SATO")))
        Dim slips = Pages()
        Assert.Equal(2, slips.Count)
        Assert.Contains("YAMADA", slips(0))
        Assert.DoesNotContain("SATO", String.Join(" ", slips(0)))
        Assert.Contains("SATO", slips(1))
        ' At 72 points per inch, 720 x 324 is 10 by 4.5 inches.
        Assert.Equal("720 x 324", PageSize())
    End Sub

    <Fact>
    Public Sub PrintsEveryFieldOfTheLayoutWithMarksOptionsAndRequester()
        Dim dir = PrintCopy("Test")
        Assert.Equal(0, Print(dir, Rec("R1", extra:="mark:cool" & vbTab & "opt:time=AM"),
                              "req:" & vbTab & "QN" & vbTab & "300-0003" & vbTab & "QA" & vbTab & "07",
                              Rec("R2", req:="*" & vbTab & "*" & vbTab & "*" & vbTab & "*")))
        Dim slips = Pages()
        ' Nine head tokens and four requester values fill the first 13 lines. The 14th is not
        ' checked, and AM and 8 close the 16.
        Assert.Equal(Head("R1").Concat({"Q1", "200-0002", "QADRS", "06"}), slips(0).Take(13))
        Assert.Equal({"AM", "8"}, slips(0).Skip(14))
        Assert.Equal(16, slips(0).Length)
        ' R2's requester fields are all stars, and its slip shows the values of the req: line
        ' before it.
        Assert.Equal(Head("R2").Concat({"QN", "300-0003", "QA", "07", "8"}), slips(1))
    End Sub

    <Fact>
    Public Sub StarDateIsTodayAndPlusDeliveryCountsDaysFromIt()
        Dim dir = PrintCopy("Test")
        Assert.Equal(0, Print(dir, Rec("R1", dates:="*" & vbTab & "+3")))
        Dim today = Date.Today, deli = today.AddDays(3)
        ' Date parts are joined as plain integers, so a single-digit month or day is expected
        ' without a leading zero. Take(9) stops before the requester fields.
        Assert.Equal(Head("R1", String.Join(" ", today.Year, today.Month, today.Day, deli.Year, deli.Month, deli.Day)),
                     Pages()(0).Take(9))
    End Sub

    <Fact>
    Public Sub StartAndCountChooseTheRecordsAndABadRecordGivesItsNumber()
        Dim dir = PrintCopy("Test")
        Dim data = Path.Combine(dir, "list.txt")
        WriteData(data, Utf8, Rec("R1"), Rec("R2"), Rec("R3"), Rec("R4"))
        ClearPdfs()
        ' S=2 and L=2 pick the second and third records, so the names at index 6 are R2 and R3.
        Assert.Equal(0, Run(dir, "print", data, "C=8", "S=2", "L=2"))
        Assert.Equal({"R2", "R3"}, Pages().Select(Function(p) p(6)))
        WriteData(data, Utf8, Rec("R1"), Rec("R2"), Rec("R3", dates:="2026/13/45" & vbTab), Rec("R4"))
        ' The bad date is in the third record of the file and the run starts at the second, yet
        ' the asserted exit code is 3.
        Assert.Equal(3, Run(dir, "print", data, "C=8", "S=2"))
    End Sub

    <Fact>
    Public Sub ReadsEachEncodingAndRefusesABadOneOrAMissingFile()
        Dim dir = PrintCopy("Test")
        Dim data = Path.Combine(dir, "list.txt")
        For Each code In {"U", "8", "S", "E"}
            ' Encoding.Unicode is UTF-16 little-endian, and Encoding.UTF8 writes a byte order
            ' mark, unlike the Utf8 field.
            Dim enc = If(code = "U", Encoding.Unicode, If(code = "8", Encoding.UTF8, Encoding.GetEncoding(If(code = "S", "shift_jis", "euc-jp"))))
            WriteData(data, enc, "form:" & vbTab & "テスト", Rec("R1"))
            ClearPdfs()
            Assert.Equal(0, Run(dir, "print", data, "C=" & code))
            Assert.Equal({"JP", "R1"}, Pages()(0))
        Next
        ' Reuses the last file written, the EUC-JP one, with an encoding code the program refuses.
        Assert.Equal(-5, Run(dir, "print", data, "C=X"))
        Assert.Equal(-7, Run(dir, "print", Path.Combine(dir, "none.txt")))
    End Sub

    <Fact>
    Public Sub ADefaultPrinterThatIsGoneIsRefusedAndNothingPrinted()
        Dim dir = FreshCopy()
        Tool("lpadmin", "-p GoneSlip -E -v cups-pdf:/ -P """ & Path.Combine(BinDir, "..", "stubs", "slip-printer.ppd") & """")
        Try
            ' The queue exists only long enough to be chosen. Finally removes it even when the
            ' assertion fails, so later tests see no extra printer.
            Assert.Equal(0, Run(dir, "prnsel", "GoneSlip"))
        Finally
            Tool("lpadmin", "-x GoneSlip")
        End Try
        Assert.Equal(-10, Print(dir, Rec("R1")))
        ' Waits before looking, so any job sent despite the refusal has time to reach the queue or
        ' the PDF folder.
        Thread.Sleep(2000)
        Assert.Empty(Directory.GetFiles(PdfDir))
        Assert.Equal("", Tool("lpstat", "-o").Trim())
    End Sub

    <Fact>
    Public Sub PrintsTheClipboard()
        Dim dir = PrintCopy("Test")
        SetClip(Rec("CLIP1") & vbCrLf & Rec("CLIP2"))
        ClearPdfs()
        Assert.Equal(0, Run(dir, "print", "clip"))
        Assert.Equal({"CLIP1", "CLIP2"}, Pages().Select(Function(p) p(6)))
    End Sub

    <Fact>
    Public Sub AFormLineSwitchesTheLayoutAndAnUnknownOneStops()
        Dim dir = PrintCopy("Test")
        Assert.Equal(0, Print(dir, Rec("R1"), "form:" & vbTab & "Other", Rec("R2")))
        Dim slips = Pages()
        Assert.Equal("R1", slips(0)(6))
        Assert.Equal({"OTHER", "R2"}, slips(1))
        ' A stop inside the data ends the run with a positive code, unlike the negative codes of
        ' refusals. A req: line with one field stops the same way as an unknown layout.
        Assert.Equal(2, Print(dir, Rec("R1"), Rec("R2"), "form:" & vbTab & "NoSuchLayout", Rec("R3")))
        Assert.Equal(1, Print(dir, "form:" & vbTab & "NoSuchLayout", Rec("R1")))
        Assert.Equal(1, Print(dir, "req:" & vbTab & "QN", Rec("R1")))
    End Sub

    <Fact>
    Public Sub TrialModePrintsAtMostFiveRecords()
        Dim dir = PrintCopy("Test")
        ' Seven records are given and the run still exits 0, yet only the first five reach the
        ' printer.
        Assert.Equal(0, Print(dir, Enumerable.Range(1, 7).Select(Function(i) Rec("R" & i)).ToArray()))
        Assert.Equal({"R1", "R2", "R3", "R4", "R5"}, Pages().Select(Function(p) p(6)))
    End Sub

    <Fact>
    Public Sub WithoutAFittingPaperTheHeightTableChoosesAndPastItNothing()
        Dim dir = PrintCopy("Other")
        Assert.Equal(0, Print(dir, Rec("R1")))
        ' The Other layout gets 216-point (3-inch) paper. The Tall layout chosen next finds none
        ' and exits with -11.
        Assert.Equal("720 x 216", PageSize())
        Assert.Equal(0, Run(dir, "formsel", "Tall"))
        Assert.Equal(-11, Print(dir, Rec("R1")))
    End Sub
End Class
