Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PrinterList As System.Windows.Forms.ListBox
    Friend WithEvents FormList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents End_command As System.Windows.Forms.Button
    Friend WithEvents prnrep As System.Windows.Forms.Button
    Friend WithEvents prnsel_xx As System.Windows.Forms.Button
    Friend WithEvents prnsel As System.Windows.Forms.Button
    Friend WithEvents formsel As System.Windows.Forms.Button
    Friend WithEvents formsel_xx As System.Windows.Forms.Button
    Friend WithEvents formrep As System.Windows.Forms.Button
    Friend WithEvents formedit As System.Windows.Forms.Button
    Friend WithEvents menu As System.Windows.Forms.Button
    Friend WithEvents print As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrinterListClip As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PrinterListFile As System.Windows.Forms.RadioButton
    Friend WithEvents FormListFile As System.Windows.Forms.RadioButton
    Friend WithEvents FormListClip As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DefPrinterSet As System.Windows.Forms.TextBox
    Friend WithEvents DefFormSet As System.Windows.Forms.TextBox

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PrinterListInfo As System.Windows.Forms.Label
    Friend WithEvents FormListInfo As System.Windows.Forms.Label
    Friend WithEvents DefPrinterInfo As System.Windows.Forms.Label
    Friend WithEvents DefFormInfo As System.Windows.Forms.Label
    Friend WithEvents CommandInfo As System.Windows.Forms.Label
    Friend WithEvents PrintFile As System.Windows.Forms.RadioButton
    Friend WithEvents PrintClip As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents StartRecordNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents itemrep As System.Windows.Forms.Button
    Friend WithEvents DirectCommand As System.Windows.Forms.TextBox
    Friend WithEvents DirectCommandGo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CharCodeSelect As System.Windows.Forms.ComboBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DefPrinterInfo = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.PrinterListInfo = New System.Windows.Forms.Label
        Me.PrinterListFile = New System.Windows.Forms.RadioButton
        Me.PrinterListClip = New System.Windows.Forms.RadioButton
        Me.DefPrinterSet = New System.Windows.Forms.TextBox
        Me.prnsel = New System.Windows.Forms.Button
        Me.prnsel_xx = New System.Windows.Forms.Button
        Me.prnrep = New System.Windows.Forms.Button
        Me.PrinterList = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.itemrep = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.DefFormInfo = New System.Windows.Forms.Label
        Me.FormListInfo = New System.Windows.Forms.Label
        Me.FormListFile = New System.Windows.Forms.RadioButton
        Me.FormListClip = New System.Windows.Forms.RadioButton
        Me.DefFormSet = New System.Windows.Forms.TextBox
        Me.formsel = New System.Windows.Forms.Button
        Me.formsel_xx = New System.Windows.Forms.Button
        Me.formrep = New System.Windows.Forms.Button
        Me.FormList = New System.Windows.Forms.ListBox
        Me.End_command = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.menu = New System.Windows.Forms.Button
        Me.formedit = New System.Windows.Forms.Button
        Me.PrintFile = New System.Windows.Forms.RadioButton
        Me.PrintClip = New System.Windows.Forms.RadioButton
        Me.print = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StartRecordNo = New System.Windows.Forms.NumericUpDown
        Me.PrintLength = New System.Windows.Forms.NumericUpDown
        Me.CharCodeSelect = New System.Windows.Forms.ComboBox
        Me.DirectCommand = New System.Windows.Forms.TextBox
        Me.CommandInfo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DirectCommandGo = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.StartRecordNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DefPrinterInfo)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.PrinterListInfo)
        Me.GroupBox1.Controls.Add(Me.PrinterListFile)
        Me.GroupBox1.Controls.Add(Me.PrinterListClip)
        Me.GroupBox1.Controls.Add(Me.DefPrinterSet)
        Me.GroupBox1.Controls.Add(Me.prnsel)
        Me.GroupBox1.Controls.Add(Me.prnsel_xx)
        Me.GroupBox1.Controls.Add(Me.prnrep)
        Me.GroupBox1.Controls.Add(Me.PrinterList)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(5, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(625, 125)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "プリンター"
        '
        'DefPrinterInfo
        '
        Me.DefPrinterInfo.BackColor = System.Drawing.Color.White
        Me.DefPrinterInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DefPrinterInfo.ForeColor = System.Drawing.Color.Black
        Me.DefPrinterInfo.Location = New System.Drawing.Point(205, 90)
        Me.DefPrinterInfo.Name = "DefPrinterInfo"
        Me.DefPrinterInfo.Size = New System.Drawing.Size(170, 20)
        Me.DefPrinterInfo.TabIndex = 11
        Me.DefPrinterInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(375, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 20)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "←"
        Me.ToolTip1.SetToolTip(Me.Button1, "選択したプリンターを左の枠にコピー")
        '
        'PrinterListInfo
        '
        Me.PrinterListInfo.ForeColor = System.Drawing.Color.Black
        Me.PrinterListInfo.Location = New System.Drawing.Point(405, 16)
        Me.PrinterListInfo.Name = "PrinterListInfo"
        Me.PrinterListInfo.Size = New System.Drawing.Size(205, 20)
        Me.PrinterListInfo.TabIndex = 9
        Me.PrinterListInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrinterListFile
        '
        Me.PrinterListFile.ForeColor = System.Drawing.Color.Black
        Me.PrinterListFile.Location = New System.Drawing.Point(305, 25)
        Me.PrinterListFile.Name = "PrinterListFile"
        Me.PrinterListFile.Size = New System.Drawing.Size(65, 25)
        Me.PrinterListFile.TabIndex = 8
        Me.PrinterListFile.Text = "File"
        Me.ToolTip1.SetToolTip(Me.PrinterListFile, "ファイル経由で取得")
        '
        'PrinterListClip
        '
        Me.PrinterListClip.Checked = True
        Me.PrinterListClip.ForeColor = System.Drawing.Color.Black
        Me.PrinterListClip.Location = New System.Drawing.Point(225, 25)
        Me.PrinterListClip.Name = "PrinterListClip"
        Me.PrinterListClip.Size = New System.Drawing.Size(65, 25)
        Me.PrinterListClip.TabIndex = 7
        Me.PrinterListClip.TabStop = True
        Me.PrinterListClip.Text = "Clip"
        Me.ToolTip1.SetToolTip(Me.PrinterListClip, "クリップボード経由で取得")
        '
        'DefPrinterSet
        '
        Me.DefPrinterSet.ForeColor = System.Drawing.Color.Black
        Me.DefPrinterSet.Location = New System.Drawing.Point(205, 60)
        Me.DefPrinterSet.Name = "DefPrinterSet"
        Me.DefPrinterSet.Size = New System.Drawing.Size(170, 20)
        Me.DefPrinterSet.TabIndex = 6
        Me.DefPrinterSet.Text = ""
        '
        'prnsel
        '
        Me.prnsel.ForeColor = System.Drawing.Color.Black
        Me.prnsel.Location = New System.Drawing.Point(5, 85)
        Me.prnsel.Name = "prnsel"
        Me.prnsel.Size = New System.Drawing.Size(195, 30)
        Me.prnsel.TabIndex = 4
        Me.prnsel.Text = "デフォルト取得(prnsel)"
        Me.ToolTip1.SetToolTip(Me.prnsel, "現在設定の標準プリンター名を取得")
        '
        'prnsel_xx
        '
        Me.prnsel_xx.ForeColor = System.Drawing.Color.Black
        Me.prnsel_xx.Location = New System.Drawing.Point(5, 55)
        Me.prnsel_xx.Name = "prnsel_xx"
        Me.prnsel_xx.Size = New System.Drawing.Size(195, 30)
        Me.prnsel_xx.TabIndex = 3
        Me.prnsel_xx.Text = "デフォルト設定(prnsel xx)"
        Me.ToolTip1.SetToolTip(Me.prnsel_xx, "右枠のプリンターを標準プリンターとしてセット")
        '
        'prnrep
        '
        Me.prnrep.ForeColor = System.Drawing.Color.Black
        Me.prnrep.Location = New System.Drawing.Point(5, 25)
        Me.prnrep.Name = "prnrep"
        Me.prnrep.Size = New System.Drawing.Size(195, 30)
        Me.prnrep.TabIndex = 2
        Me.prnrep.Text = "一覧取得(prnrep)"
        Me.ToolTip1.SetToolTip(Me.prnrep, "右で選択の方法でプリンター名一覧を取得")
        '
        'PrinterList
        '
        Me.PrinterList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrinterList.ForeColor = System.Drawing.Color.Black
        Me.PrinterList.HorizontalScrollbar = True
        Me.PrinterList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PrinterList.Location = New System.Drawing.Point(405, 35)
        Me.PrinterList.Name = "PrinterList"
        Me.PrinterList.Size = New System.Drawing.Size(215, 82)
        Me.PrinterList.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.itemrep)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.DefFormInfo)
        Me.GroupBox2.Controls.Add(Me.FormListInfo)
        Me.GroupBox2.Controls.Add(Me.FormListFile)
        Me.GroupBox2.Controls.Add(Me.FormListClip)
        Me.GroupBox2.Controls.Add(Me.DefFormSet)
        Me.GroupBox2.Controls.Add(Me.formsel)
        Me.GroupBox2.Controls.Add(Me.formsel_xx)
        Me.GroupBox2.Controls.Add(Me.formrep)
        Me.GroupBox2.Controls.Add(Me.FormList)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(5, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(625, 125)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "様式"
        '
        'itemrep
        '
        Me.itemrep.ForeColor = System.Drawing.Color.Black
        Me.itemrep.Location = New System.Drawing.Point(5, 95)
        Me.itemrep.Name = "itemrep"
        Me.itemrep.Size = New System.Drawing.Size(195, 25)
        Me.itemrep.TabIndex = 17
        Me.itemrep.Text = "様式定義データ取得(itemrep)"
        Me.ToolTip1.SetToolTip(Me.itemrep, "デフォルトまたは指定した様式の定義データをクリップボードに取得します。")
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(375, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 20)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "←"
        Me.ToolTip1.SetToolTip(Me.Button2, "選択した様式名を左の枠にコピー")
        '
        'DefFormInfo
        '
        Me.DefFormInfo.BackColor = System.Drawing.Color.White
        Me.DefFormInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DefFormInfo.ForeColor = System.Drawing.Color.Black
        Me.DefFormInfo.Location = New System.Drawing.Point(205, 75)
        Me.DefFormInfo.Name = "DefFormInfo"
        Me.DefFormInfo.Size = New System.Drawing.Size(170, 20)
        Me.DefFormInfo.TabIndex = 15
        Me.DefFormInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormListInfo
        '
        Me.FormListInfo.ForeColor = System.Drawing.Color.Black
        Me.FormListInfo.Location = New System.Drawing.Point(405, 15)
        Me.FormListInfo.Name = "FormListInfo"
        Me.FormListInfo.Size = New System.Drawing.Size(205, 20)
        Me.FormListInfo.TabIndex = 14
        Me.FormListInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormListFile
        '
        Me.FormListFile.ForeColor = System.Drawing.Color.Black
        Me.FormListFile.Location = New System.Drawing.Point(305, 20)
        Me.FormListFile.Name = "FormListFile"
        Me.FormListFile.Size = New System.Drawing.Size(65, 25)
        Me.FormListFile.TabIndex = 13
        Me.FormListFile.Text = "File"
        Me.ToolTip1.SetToolTip(Me.FormListFile, "ファイル経由で取得")
        '
        'FormListClip
        '
        Me.FormListClip.Checked = True
        Me.FormListClip.ForeColor = System.Drawing.Color.Black
        Me.FormListClip.Location = New System.Drawing.Point(225, 20)
        Me.FormListClip.Name = "FormListClip"
        Me.FormListClip.Size = New System.Drawing.Size(65, 25)
        Me.FormListClip.TabIndex = 12
        Me.FormListClip.TabStop = True
        Me.FormListClip.Text = "Clip"
        Me.ToolTip1.SetToolTip(Me.FormListClip, "クリップボード経由で取得")
        '
        'DefFormSet
        '
        Me.DefFormSet.ForeColor = System.Drawing.Color.Black
        Me.DefFormSet.Location = New System.Drawing.Point(205, 50)
        Me.DefFormSet.Name = "DefFormSet"
        Me.DefFormSet.Size = New System.Drawing.Size(170, 20)
        Me.DefFormSet.TabIndex = 11
        Me.DefFormSet.Text = ""
        '
        'formsel
        '
        Me.formsel.ForeColor = System.Drawing.Color.Black
        Me.formsel.Location = New System.Drawing.Point(5, 70)
        Me.formsel.Name = "formsel"
        Me.formsel.Size = New System.Drawing.Size(195, 25)
        Me.formsel.TabIndex = 9
        Me.formsel.Text = "デフォルト取得(formsel)"
        Me.ToolTip1.SetToolTip(Me.formsel, "現在設定の伝票様式名を取得")
        '
        'formsel_xx
        '
        Me.formsel_xx.ForeColor = System.Drawing.Color.Black
        Me.formsel_xx.Location = New System.Drawing.Point(5, 45)
        Me.formsel_xx.Name = "formsel_xx"
        Me.formsel_xx.Size = New System.Drawing.Size(195, 25)
        Me.formsel_xx.TabIndex = 8
        Me.formsel_xx.Text = "デフォルト設定(formsel xx)"
        Me.ToolTip1.SetToolTip(Me.formsel_xx, "右枠の伝票様式名を標準様式としてセット")
        '
        'formrep
        '
        Me.formrep.ForeColor = System.Drawing.Color.Black
        Me.formrep.Location = New System.Drawing.Point(5, 20)
        Me.formrep.Name = "formrep"
        Me.formrep.Size = New System.Drawing.Size(195, 25)
        Me.formrep.TabIndex = 7
        Me.formrep.Text = "一覧取得(formrep)"
        Me.ToolTip1.SetToolTip(Me.formrep, "右で選択の方法で伝票様式名一覧を取得")
        '
        'FormList
        '
        Me.FormList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormList.ForeColor = System.Drawing.Color.Black
        Me.FormList.HorizontalScrollbar = True
        Me.FormList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FormList.Location = New System.Drawing.Point(405, 35)
        Me.FormList.Name = "FormList"
        Me.FormList.Size = New System.Drawing.Size(215, 82)
        Me.FormList.TabIndex = 2
        '
        'End_command
        '
        Me.End_command.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.End_command.Location = New System.Drawing.Point(555, 435)
        Me.End_command.Name = "End_command"
        Me.End_command.Size = New System.Drawing.Size(75, 30)
        Me.End_command.TabIndex = 4
        Me.End_command.Text = "終了"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.menu)
        Me.GroupBox3.Controls.Add(Me.formedit)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(5, 320)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(205, 110)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "実行"
        '
        'menu
        '
        Me.menu.ForeColor = System.Drawing.Color.Black
        Me.menu.Location = New System.Drawing.Point(5, 65)
        Me.menu.Name = "menu"
        Me.menu.Size = New System.Drawing.Size(195, 30)
        Me.menu.TabIndex = 1
        Me.menu.Text = "コントロールパネル(menu)"
        Me.ToolTip1.SetToolTip(Me.menu, "コントロールパネルを起動")
        '
        'formedit
        '
        Me.formedit.ForeColor = System.Drawing.Color.Black
        Me.formedit.Location = New System.Drawing.Point(5, 25)
        Me.formedit.Name = "formedit"
        Me.formedit.Size = New System.Drawing.Size(195, 30)
        Me.formedit.TabIndex = 0
        Me.formedit.Text = "様式データ編集(formedit)"
        Me.ToolTip1.SetToolTip(Me.formedit, "伝票様式データの編集パネルを起動")
        '
        'PrintFile
        '
        Me.PrintFile.Checked = True
        Me.PrintFile.ForeColor = System.Drawing.Color.Black
        Me.PrintFile.Location = New System.Drawing.Point(310, 25)
        Me.PrintFile.Name = "PrintFile"
        Me.PrintFile.Size = New System.Drawing.Size(50, 25)
        Me.PrintFile.TabIndex = 15
        Me.PrintFile.TabStop = True
        Me.PrintFile.Text = "File"
        Me.ToolTip1.SetToolTip(Me.PrintFile, "ファイル内のデータを印刷")
        '
        'PrintClip
        '
        Me.PrintClip.ForeColor = System.Drawing.Color.Black
        Me.PrintClip.Location = New System.Drawing.Point(240, 25)
        Me.PrintClip.Name = "PrintClip"
        Me.PrintClip.Size = New System.Drawing.Size(55, 25)
        Me.PrintClip.TabIndex = 14
        Me.PrintClip.Text = "Clip"
        Me.ToolTip1.SetToolTip(Me.PrintClip, "クリップボード内のデータを印刷")
        '
        'print
        '
        Me.print.ForeColor = System.Drawing.Color.Black
        Me.print.Location = New System.Drawing.Point(10, 25)
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(195, 30)
        Me.print.TabIndex = 2
        Me.print.Text = "連続印刷(print)"
        Me.ToolTip1.SetToolTip(Me.print, "伝票印刷（データは下で指定の方法で受け渡し）")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'StartRecordNo
        '
        Me.StartRecordNo.ForeColor = System.Drawing.Color.Black
        Me.StartRecordNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.StartRecordNo.Location = New System.Drawing.Point(130, 60)
        Me.StartRecordNo.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.StartRecordNo.Name = "StartRecordNo"
        Me.StartRecordNo.Size = New System.Drawing.Size(70, 20)
        Me.StartRecordNo.TabIndex = 16
        Me.StartRecordNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.StartRecordNo, "印刷開始レコード番号（０は無指定）")
        '
        'PrintLength
        '
        Me.PrintLength.ForeColor = System.Drawing.Color.Black
        Me.PrintLength.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PrintLength.Location = New System.Drawing.Point(130, 85)
        Me.PrintLength.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.PrintLength.Name = "PrintLength"
        Me.PrintLength.Size = New System.Drawing.Size(70, 20)
        Me.PrintLength.TabIndex = 17
        Me.PrintLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PrintLength, "印刷するレコード数（０は無指定）")
        '
        'CharCodeSelect
        '
        Me.CharCodeSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CharCodeSelect.IntegralHeight = False
        Me.CharCodeSelect.Items.AddRange(New Object() {"Shift JIS (S)", "Unicode   (U)", "UTF-8     (8)", "Default   (D)", "  JIS     (J)", "EUC-JP    (E)"})
        Me.CharCodeSelect.Location = New System.Drawing.Point(305, 60)
        Me.CharCodeSelect.Name = "CharCodeSelect"
        Me.CharCodeSelect.Size = New System.Drawing.Size(95, 21)
        Me.CharCodeSelect.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.CharCodeSelect, "ファイルからの印刷時の文字コード指定")
        '
        'DirectCommand
        '
        Me.DirectCommand.Location = New System.Drawing.Point(90, 440)
        Me.DirectCommand.Name = "DirectCommand"
        Me.DirectCommand.Size = New System.Drawing.Size(350, 20)
        Me.DirectCommand.TabIndex = 8
        Me.DirectCommand.Text = ""
        Me.ToolTip1.SetToolTip(Me.DirectCommand, "入力した文字列を直接渡します。")
        '
        'CommandInfo
        '
        Me.CommandInfo.BackColor = System.Drawing.Color.Yellow
        Me.CommandInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CommandInfo.ForeColor = System.Drawing.Color.Blue
        Me.CommandInfo.Location = New System.Drawing.Point(5, 5)
        Me.CommandInfo.Name = "CommandInfo"
        Me.CommandInfo.Size = New System.Drawing.Size(625, 35)
        Me.CommandInfo.TabIndex = 6
        Me.CommandInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(40, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "開始データ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "印刷レコード数："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.CharCodeSelect)
        Me.GroupBox4.Controls.Add(Me.print)
        Me.GroupBox4.Controls.Add(Me.PrintClip)
        Me.GroupBox4.Controls.Add(Me.PrintFile)
        Me.GroupBox4.Controls.Add(Me.PrintLength)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.StartRecordNo)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(220, 320)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(410, 110)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "印刷"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(220, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 20)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "文字コード："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DirectCommandGo
        '
        Me.DirectCommandGo.Location = New System.Drawing.Point(445, 440)
        Me.DirectCommandGo.Name = "DirectCommandGo"
        Me.DirectCommandGo.Size = New System.Drawing.Size(65, 20)
        Me.DirectCommandGo.TabIndex = 9
        Me.DirectCommandGo.Text = "実行"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 440)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ダイレクト："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(634, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DirectCommandGo)
        Me.Controls.Add(Me.DirectCommand)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CommandInfo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.End_command)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "配送伝票印刷ツール用動作確認"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.StartRecordNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
