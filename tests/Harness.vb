Imports System.Diagnostics
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

' Starts DeliverySlip.exe and the check tool from a fresh copy of the output folder, as Form1 starts
' DeliverySlip.exe, and reads what they leave: exit codes, the clipboard, Config.dat, the printed
' PDFs of the stand-in slip printer and the windows on the Xvfb screen (clicked with xdotool).
Public Module Harness
    Public ReadOnly TestDir As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly BinDir As String = Path.GetFullPath(Path.Combine(TestDir, "..", "..", "bin"))
    Public ReadOnly TestLayouts As String = Path.Combine(TestDir, "Prnform.dat")
    Public ReadOnly PdfDir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Public Function FreshCopy(Optional layoutFile As String = Nothing) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "ds-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(BinDir)
            If Not {"Config.dat", "Prnform.old", "ListData.tmp"}.Contains(Path.GetFileName(f)) Then
                File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
            End If
        Next
        If layoutFile IsNot Nothing Then File.Copy(layoutFile, Path.Combine(dir, "Prnform.dat"), True)
        Return dir
    End Function

    ' A copy whose default printer is the stand-in and whose default layout is given.
    Public Function PrintCopy(layout As String, Optional layoutFile As String = Nothing) As String
        Dim dir = FreshCopy(If(layoutFile, TestLayouts))
        Assert.Equal(0, Run(dir, "prnsel", "SlipPrinter"))
        Assert.Equal(0, Run(dir, "formsel", layout))
        Return dir
    End Function

    Public Function Launch(dir As String, exe As String, ParamArray args As String()) As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(dir, exe) & """ " &
                                         String.Join(" ", args.Select(Function(a) """" & a & """")))
        info.UseShellExecute = False
        info.WorkingDirectory = dir
        Return Process.Start(info)
    End Function

    Public Function Start(dir As String, ParamArray args As String()) As Process
        Return Launch(dir, "DeliverySlip.exe", args)
    End Function

    ' The exit code as Module1.Main returned it; Linux keeps only its low 8 bits.
    Public Function ExitCode(p As Process) As Integer
        Assert.True(p.WaitForExit(60000), "the program did not end")
        Return If(p.ExitCode > 127, p.ExitCode - 256, p.ExitCode)
    End Function

    Public Function Run(dir As String, ParamArray args As String()) As Integer
        Return ExitCode(Start(dir, args))
    End Function

    Public Function Tool(name As String, args As String, Optional input As String = Nothing) As String
        Dim info As New ProcessStartInfo(name, args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = input Is Nothing
        info.RedirectStandardInput = input IsNot Nothing
        info.EnvironmentVariables("LANG") = "C.UTF-8"
        Using p = Process.Start(info)
            Dim output = ""
            If input Is Nothing Then
                output = p.StandardOutput.ReadToEnd()
            Else
                p.StandardInput.Write(input)
                p.StandardInput.Close()
            End If
            p.WaitForExit()
            Return output
        End Using
    End Function

    Public Function Clip() As String
        Return Tool("xclip", "-o -selection clipboard")
    End Function

    Public Sub SetClip(text As String)
        Tool("sh", "-c ""xclip -i -selection clipboard >/dev/null 2>&1""", text)
        Thread.Sleep(500)
    End Sub

    Public Sub WriteData(file As String, enc As Encoding, ParamArray lines As String())
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, enc)
    End Sub

    ' Config.dat as FilePut writes ConfigType: ProjectID, then PrinterName, FormName and FontName,
    ' each a 16-bit length and that many bytes in the Japanese ANSI code page.
    Public Function Config(dir As String) As Tuple(Of Integer, String, String)
        Using r As New BinaryReader(IO.File.OpenRead(Path.Combine(dir, "Config.dat")))
            Dim id = r.ReadInt32()
            Dim sjis = Encoding.GetEncoding(932)
            Dim printer = sjis.GetString(r.ReadBytes(r.ReadInt16()))
            Dim form = sjis.GetString(r.ReadBytes(r.ReadInt16()))
            Return Tuple.Create(id, printer, form)
        End Using
    End Function

    Public Sub ClearPdfs()
        Directory.CreateDirectory(PdfDir)
        For Each f In Directory.GetFiles(PdfDir) : File.Delete(f) : Next
    End Sub

    ' Waits for the job to leave the queue and its PDF to appear.
    Public Function NewPdf() As String
        For i = 1 To 150
            Dim pdfs = Directory.GetFiles(PdfDir, "*.pdf")
            If pdfs.Length > 0 AndAlso Tool("lpstat", "-o").Trim() = "" Then
                Thread.Sleep(300)
                Return pdfs.Single()
            End If
            Thread.Sleep(200)
        Next
        Throw New TimeoutException("no PDF was printed")
    End Function

    ' The printed pages, each as its non-blank lines; pages with nothing printed are left out.
    Public Function Pages() As List(Of String())
        Dim text = Tool("pdftotext", "-layout """ & NewPdf() & """ -")
        Return text.Split(ChrW(12)).Select(Function(p) p.Split(ChrW(10)).Select(Function(l) l.Trim()) _
            .Where(Function(l) l <> "").ToArray()).Where(Function(p) p.Length > 0).ToList()
    End Function

    Public Function PageSize() As String
        Return Regex.Match(Tool("pdfinfo", """" & NewPdf() & """"), "Page size:\s+(.*?) pts").Groups(1).Value
    End Function

    Public Class Win
        Public Id, TopId, Name As String
        Public Depth, X, Y, W, H As Integer
    End Class

    Public Function Windows() As List(Of Win)
        Dim list As New List(Of Win), topId = ""
        For Each line In Tool("xwininfo", "-root -tree").Split(ChrW(10))
            Dim m = Regex.Match(line, "^( *)(0x[0-9a-f]+) ""(.*)"": \(.*\)\s+(\d+)x(\d+)\+-?\d+\+-?\d+\s+\+(-?\d+)\+(-?\d+)\s*$")
            If line.StartsWith("     0x") Then topId = line.Substring(5).Split(" "c)(0)
            If m.Success Then
                list.Add(New Win With {.Depth = m.Groups(1).Length, .Id = m.Groups(2).Value, .TopId = topId, .Name = m.Groups(3).Value,
                    .W = CInt(m.Groups(4).Value), .H = CInt(m.Groups(5).Value),
                    .X = CInt(m.Groups(6).Value), .Y = CInt(m.Groups(7).Value)})
            End If
        Next
        Return list
    End Function

    ' A top-level window (a form or a message box) whose title holds the text.
    Public Function Top(title As String) As Win
        Return Windows().FirstOrDefault(Function(w) w.Depth = 5 AndAlso w.Name.Contains(title) AndAlso Visible(w))
    End Function

    Public Function WaitTop(title As String, Optional seconds As Integer = 30) As Win
        For i = 1 To seconds * 5
            Dim w = Top(title)
            If w IsNot Nothing Then Thread.Sleep(500) : Return Top(title)
            Thread.Sleep(200)
        Next
        Throw New TimeoutException("no window " & title)
    End Function

    Public Function Gone(title As String) As Boolean
        For i = 1 To 50
            If Top(title) Is Nothing Then Return True
            Thread.Sleep(200)
        Next
        Return False
    End Function

    Public Function Visible(w As Win) As Boolean
        Return Tool("xwininfo", "-id " & w.Id).Contains("IsViewable")
    End Function

    ' The control of that text in the window; the n-th one, top to bottom, when several share it.
    Public Function Part(form As Win, text As String, Optional n As Integer = 0) As Win
        Dim found = Windows().Where(Function(w) w.Name = text AndAlso w.Depth > 5 AndAlso w.TopId = form.Id) _
            .OrderBy(Function(w) w.Y).ToList()
        Assert.True(found.Count > n, "no control " & text & " in " & form.Name)
        Return found(n)
    End Function

    ' Clicks near the top of a control: Mono sizes some forms shorter than their controls.
    Public Sub ClickAt(x As Integer, y As Integer)
        Tool("xdotool", "mousemove " & x & " " & y & " click 1")
        Thread.Sleep(700)
    End Sub

    Public Sub Click(form As Win, text As String, Optional n As Integer = 0)
        Dim w = Part(form, text, n)
        ClickAt(w.X + w.W \ 2, w.Y + Math.Min(w.H \ 2, 5))
    End Sub

    Public Sub Press(title As String, button As String)
        Click(WaitTop(title), button)
    End Sub

    ' Mono answers a key only in a form that has not yet shown a message box.
    Public Sub Key(action As String, key As String)
        Tool("xdotool", action & " " & key)
        Thread.Sleep(700)
    End Sub

    ' Ends the programs a failed test left on the screen.
    Public Sub CloseAll()
        Tool("pkill", "-f ""DeliverySlip(Check)?[.]exe""")
        Thread.Sleep(500)
    End Sub

    Public Sub Type(form As Win, text As String)
        Tool("xdotool", "mousemove " & (form.X + form.W \ 2) & " " & (form.Y + form.H \ 2))
        Tool("xdotool", "type --delay 50 """ & text & """")
        Thread.Sleep(500)
    End Sub
End Module

' A test on the screen: starts and ends with no program of the project left running on it.
Public MustInherit Class ScreenTest
    Implements IDisposable

    Public Sub New()
        CloseAll()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
