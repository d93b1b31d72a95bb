<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPanel
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CloseCommand As System.Windows.Forms.Button
    Friend WithEvents PrintCommand As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents EditCommand As System.Windows.Forms.Button
    Friend WithEvents AboutCommand As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ControlPanel))
        Me.CloseCommand = New System.Windows.Forms.Button
        Me.PrintCommand = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.EditCommand = New System.Windows.Forms.Button
        Me.AboutCommand = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'CloseCommand
        '
        Me.CloseCommand.Location = New System.Drawing.Point(280, 205)
        Me.CloseCommand.Name = "CloseCommand"
        Me.CloseCommand.Size = New System.Drawing.Size(85, 25)
        Me.CloseCommand.TabIndex = 0
        Me.CloseCommand.Text = "閉じる"
        '
        'PrintCommand
        '
        Me.PrintCommand.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrintCommand.Location = New System.Drawing.Point(50, 45)
        Me.PrintCommand.Name = "PrintCommand"
        Me.PrintCommand.Size = New System.Drawing.Size(275, 35)
        Me.PrintCommand.TabIndex = 1
        Me.PrintCommand.Text = "印刷関連処理"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(50, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(275, 35)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "－　予備　－"
        '
        'EditCommand
        '
        Me.EditCommand.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EditCommand.Location = New System.Drawing.Point(50, 115)
        Me.EditCommand.Name = "EditCommand"
        Me.EditCommand.Size = New System.Drawing.Size(275, 35)
        Me.EditCommand.TabIndex = 3
        Me.EditCommand.Text = "様式データ編集"
        '
        'AboutCommand
        '
        Me.AboutCommand.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AboutCommand.Location = New System.Drawing.Point(50, 150)
        Me.AboutCommand.Name = "AboutCommand"
        Me.AboutCommand.Size = New System.Drawing.Size(275, 35)
        Me.AboutCommand.TabIndex = 4
        Me.AboutCommand.Text = "このプログラムについて"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(10, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 30)
        Me.Panel1.TabIndex = 5
        '
        'ControlPanel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(372, 235)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.AboutCommand)
        Me.Controls.Add(Me.EditCommand)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PrintCommand)
        Me.Controls.Add(Me.CloseCommand)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "ControlPanel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "　"
        Me.ResumeLayout(False)

    End Sub

End Class
