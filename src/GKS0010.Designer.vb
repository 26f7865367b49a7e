<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GKS0010
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnGKS0020 = New System.Windows.Forms.Button
        Me.txtDATE = New System.Windows.Forms.TextBox
        Me.lblSyoribi = New System.Windows.Forms.Label
        Me.lblClianto = New System.Windows.Forms.Label
        Me.txtPC = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnGKS0030 = New System.Windows.Forms.Button
        Me.btnGKS0040 = New System.Windows.Forms.Button
        Me.btnGKS0800 = New System.Windows.Forms.Button
        Me.btnGKS0810 = New System.Windows.Forms.Button
        Me.btnGKS0820 = New System.Windows.Forms.Button
        Me.btnGKS0500 = New System.Windows.Forms.Button
        Me.btnGKS0900 = New System.Windows.Forms.Button
        Me.btnGKS0100 = New System.Windows.Forms.Button
        Me.btnGKS0210 = New System.Windows.Forms.Button
        Me.btnGKS0200 = New System.Windows.Forms.Button
        Me.btnGKSRegset = New System.Windows.Forms.Button
        Me.btnGKS0050 = New System.Windows.Forms.Button
        Me.btnGKS0110 = New System.Windows.Forms.Button
        Me.ToolTip_GKS = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGKS0020
        '
        Me.btnGKS0020.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0020.Location = New System.Drawing.Point(21, 52)
        Me.btnGKS0020.Name = "btnGKS0020"
        Me.btnGKS0020.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0020.TabIndex = 1
        Me.btnGKS0020.Text = "現金出納帳入力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0020, "現金の出し入れを入力します。" & vbCrLf)
        Me.btnGKS0020.UseVisualStyleBackColor = True
        '
        'txtDATE
        '
        Me.txtDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDATE.Location = New System.Drawing.Point(84, 11)
        Me.txtDATE.Multiline = True
        Me.txtDATE.Name = "txtDATE"
        Me.txtDATE.ReadOnly = True
        Me.txtDATE.Size = New System.Drawing.Size(80, 17)
        Me.txtDATE.TabIndex = 0
        Me.txtDATE.TabStop = False
        '
        'lblSyoribi
        '
        Me.lblSyoribi.AutoSize = True
        Me.lblSyoribi.BackColor = System.Drawing.Color.Navy
        Me.lblSyoribi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyoribi.ForeColor = System.Drawing.SystemColors.Window
        Me.lblSyoribi.Location = New System.Drawing.Point(12, 11)
        Me.lblSyoribi.Name = "lblSyoribi"
        Me.lblSyoribi.Size = New System.Drawing.Size(72, 16)
        Me.lblSyoribi.TabIndex = 0
        Me.lblSyoribi.Text = "処理日："
        '
        'lblClianto
        '
        Me.lblClianto.AutoSize = True
        Me.lblClianto.BackColor = System.Drawing.Color.Navy
        Me.lblClianto.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClianto.ForeColor = System.Drawing.SystemColors.Window
        Me.lblClianto.Location = New System.Drawing.Point(276, 11)
        Me.lblClianto.Name = "lblClianto"
        Me.lblClianto.Size = New System.Drawing.Size(72, 16)
        Me.lblClianto.TabIndex = 0
        Me.lblClianto.Text = "端末名："
        '
        'txtPC
        '
        Me.txtPC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPC.Location = New System.Drawing.Point(349, 11)
        Me.txtPC.Multiline = True
        Me.txtPC.Name = "txtPC"
        Me.txtPC.ReadOnly = True
        Me.txtPC.Size = New System.Drawing.Size(159, 17)
        Me.txtPC.TabIndex = 0
        Me.txtPC.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 40)
        Me.Panel1.TabIndex = 99
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(530, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 31)
        Me.btnClose.TabIndex = 99
        Me.btnClose.Text = "終了"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnGKS0030
        '
        Me.btnGKS0030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0030.Location = New System.Drawing.Point(21, 104)
        Me.btnGKS0030.Name = "btnGKS0030"
        Me.btnGKS0030.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0030.TabIndex = 2
        Me.btnGKS0030.Text = "現金出納帳印刷"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0030, "入力明細を現金出納帳として" & vbCrLf & "出力します。")
        Me.btnGKS0030.UseVisualStyleBackColor = True
        '
        'btnGKS0040
        '
        Me.btnGKS0040.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0040.Location = New System.Drawing.Point(21, 156)
        Me.btnGKS0040.Name = "btnGKS0040"
        Me.btnGKS0040.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0040.TabIndex = 3
        Me.btnGKS0040.Text = "集計表印刷"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0040, "項目別に集計されて" & vbCrLf & "出力します。")
        Me.btnGKS0040.UseVisualStyleBackColor = True
        '
        'btnGKS0800
        '
        Me.btnGKS0800.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0800.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnGKS0800.Location = New System.Drawing.Point(351, 52)
        Me.btnGKS0800.Name = "btnGKS0800"
        Me.btnGKS0800.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0800.TabIndex = 5
        Me.btnGKS0800.Text = "基本情報入力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0800, "環境設定は設定済みですか？")
        Me.btnGKS0800.UseVisualStyleBackColor = True
        '
        'btnGKS0810
        '
        Me.btnGKS0810.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0810.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnGKS0810.Location = New System.Drawing.Point(351, 104)
        Me.btnGKS0810.Name = "btnGKS0810"
        Me.btnGKS0810.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0810.TabIndex = 6
        Me.btnGKS0810.Text = "項目マスタ入力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0810, "入出金データを項目別に集計したり、" & vbCrLf & "会計連携データを作成するなどに" & vbCrLf & "利用します。")
        Me.btnGKS0810.UseVisualStyleBackColor = True
        '
        'btnGKS0820
        '
        Me.btnGKS0820.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0820.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnGKS0820.Location = New System.Drawing.Point(351, 156)
        Me.btnGKS0820.Name = "btnGKS0820"
        Me.btnGKS0820.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0820.TabIndex = 7
        Me.btnGKS0820.Text = "集約項目マスタ入力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0820, "この設定内容を運用する場合は、" & vbCrLf & "基本情報入力の集約管理区分を" & vbCrLf & "１にしてください。")
        Me.btnGKS0820.UseVisualStyleBackColor = True
        '
        'btnGKS0500
        '
        Me.btnGKS0500.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0500.ForeColor = System.Drawing.Color.SeaGreen
        Me.btnGKS0500.Location = New System.Drawing.Point(351, 416)
        Me.btnGKS0500.Name = "btnGKS0500"
        Me.btnGKS0500.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0500.TabIndex = 21
        Me.btnGKS0500.Text = "データセーブ処理"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0500, "ＤＢのセーブです。他の媒体" & vbCrLf & "にセーブする事をお勧めします。")
        Me.btnGKS0500.UseVisualStyleBackColor = True
        '
        'btnGKS0900
        '
        Me.btnGKS0900.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0900.Location = New System.Drawing.Point(21, 416)
        Me.btnGKS0900.Name = "btnGKS0900"
        Me.btnGKS0900.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0900.TabIndex = 52
        Me.btnGKS0900.Tag = ""
        Me.btnGKS0900.Text = "決算更新処理"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0900, "翌年（翌期）への残高繰越" & vbCrLf & "処理です。")
        Me.btnGKS0900.UseVisualStyleBackColor = True
        '
        'btnGKS0100
        '
        Me.btnGKS0100.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0100.Location = New System.Drawing.Point(21, 364)
        Me.btnGKS0100.Name = "btnGKS0100"
        Me.btnGKS0100.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0100.TabIndex = 51
        Me.btnGKS0100.Tag = ""
        Me.btnGKS0100.Text = "収支報告書出力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0100, "決算書となります。" & vbCrLf & "Excelで出力して、自分の" & vbCrLf & "好きな様に加工してください。")
        Me.btnGKS0100.UseVisualStyleBackColor = True
        '
        'btnGKS0210
        '
        Me.btnGKS0210.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0210.ForeColor = System.Drawing.Color.SeaGreen
        Me.btnGKS0210.Location = New System.Drawing.Point(351, 261)
        Me.btnGKS0210.Name = "btnGKS0210"
        Me.btnGKS0210.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0210.TabIndex = 9
        Me.btnGKS0210.Text = "会計連携データ出力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0210, "会計システムへの連携データを" & vbCrLf & "拡張子txtで出力します。")
        Me.btnGKS0210.UseVisualStyleBackColor = True
        '
        'btnGKS0200
        '
        Me.btnGKS0200.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0200.ForeColor = System.Drawing.Color.SeaGreen
        Me.btnGKS0200.Location = New System.Drawing.Point(351, 209)
        Me.btnGKS0200.Name = "btnGKS0200"
        Me.btnGKS0200.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0200.TabIndex = 8
        Me.btnGKS0200.Text = "明細データ外部出力"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0200, "当年（当期）の入力明細をテキスト" & vbCrLf & "形式で外部に出力します。")
        Me.btnGKS0200.UseVisualStyleBackColor = True
        '
        'btnGKSRegset
        '
        Me.btnGKSRegset.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKSRegset.ForeColor = System.Drawing.Color.SeaGreen
        Me.btnGKSRegset.Location = New System.Drawing.Point(351, 364)
        Me.btnGKSRegset.Name = "btnGKSRegset"
        Me.btnGKSRegset.Size = New System.Drawing.Size(222, 42)
        Me.btnGKSRegset.TabIndex = 20
        Me.btnGKSRegset.Text = "環境設定"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKSRegset, "まずは、ここの設定でＤＢの" & vbCrLf & "接続先を指示します。")
        Me.btnGKSRegset.UseVisualStyleBackColor = True
        '
        'btnGKS0050
        '
        Me.btnGKS0050.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0050.Location = New System.Drawing.Point(21, 209)
        Me.btnGKS0050.Name = "btnGKS0050"
        Me.btnGKS0050.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0050.TabIndex = 4
        Me.btnGKS0050.Text = "項目別明細書印刷"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0050, "項目別に入力明細を" & vbCrLf & "出力します。")
        Me.btnGKS0050.UseVisualStyleBackColor = True
        '
        'btnGKS0110
        '
        Me.btnGKS0110.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGKS0110.Location = New System.Drawing.Point(21, 313)
        Me.btnGKS0110.Name = "btnGKS0110"
        Me.btnGKS0110.Size = New System.Drawing.Size(222, 42)
        Me.btnGKS0110.TabIndex = 50
        Me.btnGKS0110.Text = "予算計画書印刷"
        Me.ToolTip_GKS.SetToolTip(Me.btnGKS0110, "予算案の出力をおこないます。")
        Me.btnGKS0110.UseVisualStyleBackColor = True
        '
        'ToolTip_GKS
        '
        Me.ToolTip_GKS.AutoPopDelay = 5000
        Me.ToolTip_GKS.InitialDelay = 100
        Me.ToolTip_GKS.IsBalloon = True
        Me.ToolTip_GKS.ReshowDelay = 100
        Me.ToolTip_GKS.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip_GKS.ToolTipTitle = "ヒント："
        '
        'GKS0010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 471)
        Me.Controls.Add(Me.btnGKS0110)
        Me.Controls.Add(Me.btnGKS0050)
        Me.Controls.Add(Me.btnGKSRegset)
        Me.Controls.Add(Me.btnGKS0200)
        Me.Controls.Add(Me.btnGKS0210)
        Me.Controls.Add(Me.btnGKS0100)
        Me.Controls.Add(Me.btnGKS0900)
        Me.Controls.Add(Me.btnGKS0500)
        Me.Controls.Add(Me.btnGKS0820)
        Me.Controls.Add(Me.btnGKS0810)
        Me.Controls.Add(Me.btnGKS0800)
        Me.Controls.Add(Me.btnGKS0040)
        Me.Controls.Add(Me.btnGKS0030)
        Me.Controls.Add(Me.lblClianto)
        Me.Controls.Add(Me.txtPC)
        Me.Controls.Add(Me.lblSyoribi)
        Me.Controls.Add(Me.txtDATE)
        Me.Controls.Add(Me.btnGKS0020)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.Name = "GKS0010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "現金出納帳メニュー"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGKS0020 As System.Windows.Forms.Button
    Friend WithEvents txtDATE As System.Windows.Forms.TextBox
    Friend WithEvents lblSyoribi As System.Windows.Forms.Label
    Friend WithEvents lblClianto As System.Windows.Forms.Label
    Friend WithEvents txtPC As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnGKS0030 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0040 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0800 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0810 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0820 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGKS0500 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0900 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0100 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0210 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0200 As System.Windows.Forms.Button
    Friend WithEvents btnGKSRegset As System.Windows.Forms.Button
    Friend WithEvents btnGKS0050 As System.Windows.Forms.Button
    Friend WithEvents btnGKS0110 As System.Windows.Forms.Button
    Friend WithEvents ToolTip_GKS As System.Windows.Forms.ToolTip
End Class
