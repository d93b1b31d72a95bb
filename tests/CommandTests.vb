' The commands that answer on the clipboard or in a file, and the refusals of Module1.Main.
Public Class CommandTests

    <Fact>
    Public Sub PrnrepNamesTheStandInPrinterInAFileAndOnTheClipboard()
        Dim dir = FreshCopy()
        Dim list = Path.Combine(dir, "printers.txt")
        Assert.Equal(0, Run(dir, "prnrep", list))
        Assert.Equal("SlipPrinter", File.ReadAllText(list))
        ' Seeded first so that reading the name back proves this run wrote the clipboard.
        SetClip("before")
        Assert.Equal(0, Run(dir, "prnrep"))
        Assert.Equal("SlipPrinter", Clip())
    End Sub

    <Fact>
    Public Sub PrnselSavesOnlyAnInstalledPrinter()
        Dim dir = FreshCopy()
        ' An uninstalled name exits with -10, and ExitCode maps the low byte back to this negative
        ' value.
        Assert.Equal(-10, Run(dir, "prnsel", "NoSuchPrinter"))
        Assert.Equal(0, Run(dir, "prnsel", "SlipPrinter"))
        Assert.Equal("SlipPrinter", Config(dir).Item2)
        SetClip("before")
        Assert.Equal(0, Run(dir, "prnsel"))
        Assert.Equal("SlipPrinter", Clip())
    End Sub

    <Fact>
    Public Sub FormrepListsTheShippedLayoutsInFileOrder()
        Dim dir = FreshCopy()
        Dim list = Path.Combine(dir, "layouts.txt")
        Assert.Equal(0, Run(dir, "formrep", list))
        ' Names are joined by CRLF with no line ending after the last one, in the order the
        ' shipped layout file holds them.
        Assert.Equal("Slip10x4.5" & vbCrLf & "Slip10x4", File.ReadAllText(list))
    End Sub

    <Fact>
    Public Sub ReportsIntoAFolderThatDoesNotExistGiveAWriteFailure()
        Dim dir = FreshCopy()
        Dim missing = Path.Combine(dir, "no-such-folder", "list.txt")
        Assert.Equal(-6, Run(dir, "prnrep", missing))
        Assert.Equal(-6, Run(dir, "formrep", missing))
    End Sub

    <Fact>
    Public Sub LayoutCommandsRefuseAMissingLayoutFileOrFont()
        Dim dir = FreshCopy()
        Dim layouts = Path.Combine(dir, "Prnform.dat")
        ' Swapping the font name written in the layout file for another makes the layout command
        ' exit with -8; deleting the file gives -3.
        File.WriteAllText(layouts, File.ReadAllText(layouts).Replace("IPAゴシック", "ＭＳ ゴシック"))
        Assert.Equal(-8, Run(dir, "formrep", "clip"))
        File.Delete(layouts)
        Assert.Equal(-3, Run(dir, "formrep", "clip"))
    End Sub

    <Fact>
    Public Sub FormselSavesOnlyAKnownLayout()
        Dim dir = FreshCopy()
        Assert.Equal(0, Run(dir, "formsel", "Slip10x4"))
        ' The refused name leaves the earlier choice in place, which the get command below reads
        ' back as Slip10x4.
        Assert.Equal(-20, Run(dir, "formsel", "NoSuchLayout"))
        SetClip("before")
        Assert.Equal(0, Run(dir, "formsel"))
        Assert.Equal("Slip10x4", Clip())
    End Sub

    <Fact>
    Public Sub ItemrepGivesTheRowsWithTheInitOffset()
        ' Uses the test layout file, which holds the Other layout fetched here. The clipboard gets
        ' the bracketed name, then one CRLF-separated row per item, with no line ending after the
        ' last.
        Dim dir = FreshCopy(TestLayouts)
        SetClip("before")
        Assert.Equal(0, Run(dir, "itemrep", "Other"))
        Assert.Equal("[Other]" & vbCrLf & "size, 255.5, 62, 12, 0, 0, 0" & vbCrLf &
                     "OTHER, 11.5, 12, 8, 0, 0, 0" & vbCrLf & "rec_name, 11.5, 26, 8, 0, 0, 0", Clip())
        Assert.Equal(-20, Run(dir, "itemrep", "NoSuchLayout"))
    End Sub

    <Fact>
    Public Sub EachTrialLaunchIsCountedAndAnUnknownCommandIsRefused()
        Dim dir = FreshCopy()
        ' FreshCopy leaves out Config.dat, so the count starts at 1 with this launch, and a
        ' refused command is counted as well.
        Assert.Equal(-1, Run(dir, "nosuchcommand"))
        Assert.Equal(1, Config(dir).Item1)
        Assert.Equal(0, Run(dir, "formrep", "clip"))
        Assert.Equal(2, Config(dir).Item1)
    End Sub
End Class
