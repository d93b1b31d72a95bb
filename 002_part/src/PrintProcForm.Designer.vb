Partial Class PrintProcForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrinterSelect As System.Windows.Forms.ComboBox
    Friend WithEvents FormSelect As System.Windows.Forms.ComboBox
    Friend WithEvents CloseCommand As System.Windows.Forms.Button
    Friend WithEvents FileOpenCommand As System.Windows.Forms.Button
    Friend WithEvents PrintCommand As System.Windows.Forms.Button
    Friend WithEvents TargetFileLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CharCodeSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataViewCommand As System.Windows.Forms.Button
    Friend WithEvents DataView As System.Windows.Forms.TextBox
    Friend WithEvents StartRecNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ClipBoardCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DefPrinterSet As System.Windows.Forms.Button
    Friend WithEvents DefFormSet As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FontErrorInfo As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrinterSelect = New System.Windows.Forms.ComboBox()
        Me.FormSelect = New System.Windows.Forms.ComboBox()
        Me.CloseCommand = New System.Windows.Forms.Button()
        Me.FileOpenCommand = New System.Windows.Forms.Button()
        Me.PrintCommand = New System.Windows.Forms.Button()
        Me.TargetFileLabel = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CharCodeSelect = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataViewCommand = New System.Windows.Forms.Button()
        Me.DataView = New System.Windows.Forms.TextBox()
        Me.StartRecNo = New System.Windows.Forms.NumericUpDown()
        Me.PrintLen = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ClipBoardCheck = New System.Windows.Forms.CheckBox()
        Me.DefPrinterSet = New System.Windows.Forms.Button()
        Me.DefFormSet = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FontErrorInfo = New System.Windows.Forms.Label()
        CType(Me.StartRecNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrinterSelect
        '
        Me.PrinterSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrinterSelect.Location = New System.Drawing.Point(5, 20)
        Me.PrinterSelect.Name = "PrinterSelect"
        Me.PrinterSelect.Size = New System.Drawing.Size(225, 21)
        Me.PrinterSelect.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.PrinterSelect, "登録されているプリンターから選択します。")
        '
        'FormSelect
        '
        Me.FormSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormSelect.Location = New System.Drawing.Point(5, 45)
        Me.FormSelect.Name = "FormSelect"
        Me.FormSelect.Size = New System.Drawing.Size(225, 21)
        Me.FormSelect.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.FormSelect, "登録されている伝票様式を選択します。")
        '
        'CloseCommand
        '
        Me.CloseCommand.Location = New System.Drawing.Point(680, 20)
        Me.CloseCommand.Name = "CloseCommand"
        Me.CloseCommand.Size = New System.Drawing.Size(95, 25)
        Me.CloseCommand.TabIndex = 2
        Me.CloseCommand.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.CloseCommand, "このパネルを閉じます。")
        '
        'FileOpenCommand
        '
        Me.FileOpenCommand.Location = New System.Drawing.Point(585, 20)
        Me.FileOpenCommand.Name = "FileOpenCommand"
        Me.FileOpenCommand.Size = New System.Drawing.Size(95, 25)
        Me.FileOpenCommand.TabIndex = 3
        Me.FileOpenCommand.Text = "ファイル選択"
        Me.ToolTip1.SetToolTip(Me.FileOpenCommand, "印刷対象のファイルを指定します。")
        '
        'PrintCommand
        '
        Me.PrintCommand.Location = New System.Drawing.Point(680, 45)
        Me.PrintCommand.Name = "PrintCommand"
        Me.PrintCommand.Size = New System.Drawing.Size(95, 25)
        Me.PrintCommand.TabIndex = 4
        Me.PrintCommand.Text = "印刷実行"
        Me.ToolTip1.SetToolTip(Me.PrintCommand, "印刷を実行します。")
        '
        'TargetFileLabel
        '
        Me.TargetFileLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TargetFileLabel.Location = New System.Drawing.Point(5, 75)
        Me.TargetFileLabel.Name = "TargetFileLabel"
        Me.TargetFileLabel.Size = New System.Drawing.Size(770, 20)
        Me.TargetFileLabel.TabIndex = 5
        Me.TargetFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CharCodeSelect
        '
        Me.CharCodeSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CharCodeSelect.Items.AddRange(New Object() {" Default  (D)", " Unicode  (U)", "  UTF-8   (8)", " ShiftJIS (S)", "   JIS    (J)", " EUC-JP   (E)"})
        Me.CharCodeSelect.Location = New System.Drawing.Point(485, 45)
        Me.CharCodeSelect.Name = "CharCodeSelect"
        Me.CharCodeSelect.Size = New System.Drawing.Size(95, 21)
        Me.CharCodeSelect.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.CharCodeSelect, "ファイルの文字コードセットを指定します。")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(485, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "文字コード："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataViewCommand
        '
        Me.DataViewCommand.Location = New System.Drawing.Point(585, 45)
        Me.DataViewCommand.Name = "DataViewCommand"
        Me.DataViewCommand.Size = New System.Drawing.Size(95, 25)
        Me.DataViewCommand.TabIndex = 9
        Me.DataViewCommand.Text = "データ表示"
        Me.ToolTip1.SetToolTip(Me.DataViewCommand, "対象としたファイルのデータを表示します。")
        '
        'DataView
        '
        Me.DataView.BackColor = System.Drawing.Color.White
        Me.DataView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataView.Location = New System.Drawing.Point(0, 100)
        Me.DataView.Multiline = True
        Me.DataView.Name = "DataView"
        Me.DataView.ReadOnly = True
        Me.DataView.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DataView.Size = New System.Drawing.Size(779, 275)
        Me.DataView.TabIndex = 10
        Me.DataView.Text = ""
        Me.DataView.WordWrap = False
        '
        'StartRecNo
        '
        Me.StartRecNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.StartRecNo.Location = New System.Drawing.Point(410, 20)
        Me.StartRecNo.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.StartRecNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StartRecNo.Name = "StartRecNo"
        Me.StartRecNo.Size = New System.Drawing.Size(70, 20)
        Me.StartRecNo.TabIndex = 11
        Me.StartRecNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartRecNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PrintLen
        '
        Me.PrintLen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PrintLen.Location = New System.Drawing.Point(410, 45)
        Me.PrintLen.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.PrintLen.Name = "PrintLen"
        Me.PrintLen.Size = New System.Drawing.Size(70, 20)
        Me.PrintLen.TabIndex = 12
        Me.PrintLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(310, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "開始レコード"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(310, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "印刷レコード数"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClipBoardCheck
        '
        Me.ClipBoardCheck.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClipBoardCheck.Location = New System.Drawing.Point(570, 0)
        Me.ClipBoardCheck.Name = "ClipBoardCheck"
        Me.ClipBoardCheck.Size = New System.Drawing.Size(110, 20)
        Me.ClipBoardCheck.TabIndex = 15
        Me.ClipBoardCheck.Text = "クリップボード"
        Me.ToolTip1.SetToolTip(Me.ClipBoardCheck, "クリップボードのデータを対象とする場合にチェックをつける")
        '
        'DefPrinterSet
        '
        Me.DefPrinterSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DefPrinterSet.Location = New System.Drawing.Point(235, 20)
        Me.DefPrinterSet.Name = "DefPrinterSet"
        Me.DefPrinterSet.Size = New System.Drawing.Size(70, 25)
        Me.DefPrinterSet.TabIndex = 16
        Me.DefPrinterSet.Text = "標準に"
        Me.ToolTip1.SetToolTip(Me.DefPrinterSet, "選択されているプリンターを標準プリンターに設定します")
        '
        'DefFormSet
        '
        Me.DefFormSet.Location = New System.Drawing.Point(235, 45)
        Me.DefFormSet.Name = "DefFormSet"
        Me.DefFormSet.Size = New System.Drawing.Size(70, 25)
        Me.DefFormSet.TabIndex = 17
        Me.DefFormSet.Text = "標準に"
        Me.ToolTip1.SetToolTip(Me.DefFormSet, "選択されている様式を標準様式に設定します")
        '
        'FontErrorInfo
        '
        Me.FontErrorInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FontErrorInfo.ForeColor = System.Drawing.Color.White
        Me.FontErrorInfo.Location = New System.Drawing.Point(5, 0)
        Me.FontErrorInfo.Name = "FontErrorInfo"
        Me.FontErrorInfo.Size = New System.Drawing.Size(260, 20)
        Me.FontErrorInfo.TabIndex = 18
        Me.FontErrorInfo.Text = "印刷用フォント指定に誤りがあります！"
        Me.FontErrorInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.FontErrorInfo.Visible = False
        '
        'PrintProcForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(779, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.FontErrorInfo)
        Me.Controls.Add(Me.DefFormSet)
        Me.Controls.Add(Me.DefPrinterSet)
        Me.Controls.Add(Me.ClipBoardCheck)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PrintLen)
        Me.Controls.Add(Me.StartRecNo)
        Me.Controls.Add(Me.DataView)
        Me.Controls.Add(Me.DataViewCommand)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CharCodeSelect)
        Me.Controls.Add(Me.TargetFileLabel)
        Me.Controls.Add(Me.PrintCommand)
        Me.Controls.Add(Me.FileOpenCommand)
        Me.Controls.Add(Me.CloseCommand)
        Me.Controls.Add(Me.FormSelect)
        Me.Controls.Add(Me.PrinterSelect)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PrintProcForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷処理"
        CType(Me.StartRecNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
