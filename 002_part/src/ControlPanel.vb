''' <summary>
''' Main panel whose Load handler sets the title and, when FormStatusVal is nonzero, disables the
''' print, edit and Button2 controls; one click handler routes the four command buttons by name,
''' opening the About, Edit or Print form modally, or closing the panel.
''' </summary>
Public Class ControlPanel

    Private Sub ControlPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Me.Text = ApplicationTitle & "　コントロールパネル"
        If FormStatusVal <> 0 Then
            PrintCommand.Enabled = False
            EditCommand.Enabled = False
            Button2.Enabled = False
        End If
    End Sub
    Private Sub CommandProc(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseCommand.Click, PrintCommand.Click, EditCommand.Click, AboutCommand.Click
        Dim Form1 As System.Windows.Forms.Form
        ' Dispatch matches the designer Name string, so renaming a button makes its clicks fall
        ' through with no action.
        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case "AboutCommand"
                Form1 = New AboutForm
                Form1.ShowDialog()
                Form1.Close()
            Case "CloseCommand"
                Me.Close()
            Case "EditCommand"
                Form1 = New EditForm
                Form1.ShowDialog()
                Form1.Close()
            Case "PrintCommand"
                Form1 = New PrintProcForm
                Form1.ShowDialog()
                Form1.Close()
        End Select
    End Sub

End Class
