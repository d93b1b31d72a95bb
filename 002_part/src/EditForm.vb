' Edits the print format data file: the whole file is loaded into TextBox1, bracketed fields can
' be stepped through and selected, and the text is written back with the previous file kept as a
' backup. Load fills the box and then clears EditFlag, which the TextBox1 change handler sets on
' later edits and which Cancel checks before discarding. One handler serves the four command
' buttons and branches on the button's Name. LoadPrnFormIndex parses the same file into printer
' settings from an init line and an index of bracketed form headers with their line numbers.
Imports System.IO
Imports System.Drawing.Printing

Public Class EditForm
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------
    '
    '   配送伝票編集処理
    ' 
    '----------------------------------------------------------------------------------------------
    Private Sub EditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim r As StreamReader, ex As Exception

        Text = ApplicationTitle & "　伝票様式データ編集"
        Me.Show()
        '
        '   様式データをロード
        '
        ' Without a file yet the editor starts empty, and saving creates the file.
        If File.Exists(PrintFormatFile) Then
            ' Saving uses the same Encoding.Default, so the text is read and written in one
            ' encoding.
            r = New StreamReader(PrintFormatFile, System.Text.Encoding.Default)
            Try
                TextBox1.Text = r.ReadToEnd       '全体をTextBoxに読み込み
            Catch ex
                MessageBox.Show("様式データの読み込み時に不具合が発生しました。", "エラー通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Close sits after the Try block, so the reader is closed even when the read fails;
            ' the box then stays empty.
            r.Close()
        End If
        ' Assigning TextBox1.Text above raises TextChanged, which sets EditFlag, so it is cleared
        ' here to treat the loaded text as unchanged.
        EditFlag = False
        TextBox1.Select(0, 0)
        TextBox1.Focus()

    End Sub

    Private EditFlag As Boolean    '編集の有無．編集モードでは変更があればTrue

    Private Sub CommandProc(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles CloseCommand.Click, ForwardCommand.Click, _
                NextCommand.Click, CancelCommand.Click

        Dim p1, p2 As Integer, w As StreamWriter, ex As Exception

        ' A button with any other Name matches no case and does nothing.
        Select Case CType(sender, Button).Name
            Case ("CloseCommand")
                ' A failed write is reported and the form stays open, so the edits are kept.
                Try
                    If File.Exists(PrintFormatFile) Then
                        ' Replace swaps every ".dat" in the path, so "form.dat" backs up to
                        ' "form.old"; overwriting keeps only one earlier version.
                        File.Copy(PrintFormatFile, PrintFormatFile.Replace(".dat", ".old"), True)
                    End If
                    ' Saving happens whether or not EditFlag is set, and False replaces the file's
                    ' contents instead of appending.
                    w = New StreamWriter(PrintFormatFile, False, System.Text.Encoding.Default)
                    w.Write(TextBox1.Text)
                    w.Close()
                Catch ex
                    MessageBox.Show("様式データの書き込み時に不具合が発生しました。", "エラー通知", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                Me.Close()

            Case ("ForwardCommand")
                If TextBox1.SelectionStart = 0 Then
                    p1 = -1
                Else
                    ' Example: in "[AB] x" with the caret at 6, "]" is found at 3 and "[" at 0, so
                    ' "AB" is selected (start 1, length 3-0-1 = 2). With a field selected, the
                    ' search begins on its own "[", so each press steps one field back.
                    p1 = TextBox1.Text.LastIndexOf("]", TextBox1.SelectionStart - 1)
                End If
                If p1 = -1 Then         '前の括弧なし
                    Beep()
                    Beep()
                Else
                    ' The nearest "[" before the "]" opens the field; if there is none, nothing
                    ' happens and there is no beep.
                    p2 = TextBox1.Text.LastIndexOf("[", p1)
                    If p2 = -1 Then
                        '前の括弧なし
                    Else                '前の括弧あり
                        TextBox1.Focus()
                        TextBox1.SelectionStart = p2 + 1
                        TextBox1.SelectionLength = (p1 - p2 - 1)
                        TextBox1.ScrollToCaret()
                    End If
                End If

            Case ("NextCommand")
                ' With a field selected, SelectionStart is just past its "[", so the next field is
                ' found. Example: "[AB][CD]" with "AB" selected finds "[" at 4 and "]" at 7,
                ' selecting "CD".
                p1 = TextBox1.Text.IndexOf("[", TextBox1.SelectionStart)
                If p1 = -1 Then
                    '後の括弧なし
                    Beep()
                    Beep()
                Else
                    p2 = TextBox1.Text.IndexOf("]", p1)
                    If p2 = -1 Then
                        '後の括弧なし
                    Else
                        TextBox1.Focus()
                        TextBox1.SelectionStart = p1 + 1
                        TextBox1.SelectionLength = (p2 - p1 - 1)
                        TextBox1.ScrollToCaret()
                    End If
                End If

            Case ("CancelCommand")
                '単にフォームを閉じる
                If EditFlag = True Then
                    ' Button2 makes No the default, so pressing Enter keeps the edits.
                    If MessageBox.Show("編集内容を破棄して終了します。" & vbCrLf & vbCrLf & "よろしいですか？", "編集内容破棄の確認", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        Me.Close()
                    Else
                        Exit Sub
                    End If
                Else
                    Me.Close()
                End If

        End Select

    End Sub


    Private Sub LoadPrnFormIndex()

        Dim buffer As String, initstring As String, d As Integer, c As Integer
        Dim token() As String, i As Integer

        ' When the file is missing, the index is left cleared and NumberOfPrnForm keeps its old
        ' value.
        Array.Clear(PrnFormIndex, 0, PrnFormIndex.Length)
        If Dir(PrintFormatFile) = "" Then Exit Sub

        FileOpen(1, PrintFormatFile, OpenMode.Input, OpenAccess.Read, OpenShare.Default, 1024)

        c = 0       '行数
        i = 0       '様式数
        Do Until EOF(1)

            buffer = LineInput(1)
            c += 1
            buffer = Trim(buffer)

            '先頭がセミコロンの場合，読み飛ばし
            If buffer.StartsWith(";") Then Continue Do

            '最初にinit行があればその記述を読み込み
            d = InStr(1, buffer, "init:", CompareMethod.Text)
            ' "init:" is matched case-insensitively anywhere in the trimmed line; d + 5 skips
            ' those five characters to reach the comma list.
            If d <> 0 Then
                initstring = Mid(buffer, d + 5)
                token = Split(initstring, ",")
                ' d is the last index, one below the token count: offsets need two tokens, quality
                ' three, font four, and missing ones keep the defaults below. Val gives 0 for text
                ' that does not start with a number.
                d = UBound(token)
                PrinterOffsetX = 0
                PrinterOffsetY = 0
                PrinterPrintQuality = -4
                PrinterFontName = "ＭＳ 明朝"
                If d > 0 Then
                    PrinterOffsetX = CType(Val(token(0)), Single)
                    PrinterOffsetY = CType(Val(token(1)), Single)
                End If
                If d > 1 Then
                    PrinterPrintQuality = CInt(Val(token(2)))
                    ' Values below 5 become 4 minus themselves, so 0 becomes 4, 3 becomes 1 and -2
                    ' becomes 6; 5 and above are kept.
                    If PrinterPrintQuality < 5 Then
                        '5未満なら変更
                        PrinterPrintQuality = 4 - PrinterPrintQuality
                    End If
                End If
                If d > 2 Then
                    PrinterFontName = Trim(token(3))
                End If
                ' The file stays positioned after the init line and c holds its line number, so
                ' the next loop continues from there and only headers after it are indexed.
                Exit Do
            End If

        Loop

        ' Without an init line the loop above has read the whole file, so the headers are read
        ' from its start.
        If initstring Is Nothing Then
            FileClose(1)
            FileOpen(1, PrintFormatFile, OpenMode.Input, OpenAccess.Read, OpenShare.Default, 1024)
            c = 0
        End If

        Do Until EOF(1)

            buffer = LineInput(1)
            c += 1
        
            ' Only the right side is trimmed, so a header indented with spaces does not start with
            ' "[" and is not indexed.
            buffer = RTrim(buffer)      '右側の空白を削除

            If buffer.StartsWith("[") Then
                '新しい様式となる
                With PrnFormIndex(i)
                    ' Mid drops the first and last characters, so "[AB]" gives "AB".
                    .FormName = Mid(buffer, 2, Len(buffer) - 2)
                    ' c counts every line read, comments and the init line included, so a header
                    ' on the file's third line gets EntryPoint 3.
                    .EntryPoint = c
                    .HeadCharacter = .FormName.Substring(0, 1)
                    .NumberOfData = 0
                End With
                i += 1

            End If

        Loop
        FileClose(1)

        NumberOfPrnForm = i     '様式数を確定

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumericUpDown1.ValueChanged

        ' With an empty box the font stays as it is, even though the spinner moved.
        If TextBox1.Text <> "" Then
            ' The spinner allows 9 to 13 points and is read-only, so only its arrows change the
            ' size.
            ' The replaced font is disposed unless it is the form's own, which TextBox1 starts with.
            Dim OldFont As Font = TextBox1.Font
            ' Font(name, size) keeps the family but not the style of the old font.
            TextBox1.Font = New Font(OldFont.Name, Convert.ToSingle(NumericUpDown1.Value))
            If OldFont IsNot Me.Font Then OldFont.Dispose()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles TextBox1.TextChanged
        ' Any change sets the flag, even retyping the original text; it is cleared only after
        ' loading.
        EditFlag = True
    End Sub

End Class
