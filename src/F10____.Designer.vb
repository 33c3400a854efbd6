<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F10_メイン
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F10_メイン))
        Me.BTN_再生 = New System.Windows.Forms.Button()
        Me.PIC_動画再生用 = New System.Windows.Forms.PictureBox()
        Me.LAB_録画時間 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BTN_停止 = New System.Windows.Forms.Button()
        Me.TrackBar_フレーム番号 = New System.Windows.Forms.TrackBar()
        Me.LAB_フレーム位置 = New System.Windows.Forms.Label()
        Me.BTN_コマ戻し = New System.Windows.Forms.Button()
        Me.BTN_コマ送り = New System.Windows.Forms.Button()
        Me.CMB_再生速度 = New System.Windows.Forms.ComboBox()
        Me.FLOW_画像表示 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PIC_ひな型画像 = New System.Windows.Forms.PictureBox()
        Me.SPLIT_全体 = New System.Windows.Forms.SplitContainer()
        Me.BTN_コマ画像 = New System.Windows.Forms.Button()
        Me.BTN_先頭 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CMB_フレーム記録 = New System.Windows.Forms.ComboBox()
        Me.BTN_記憶 = New System.Windows.Forms.Button()
        Me.BTN_記憶復元 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CMB_回転 = New System.Windows.Forms.ComboBox()
        Me.CHK_画像作成あり = New System.Windows.Forms.CheckBox()
        Me.CHK_モノクロ = New System.Windows.Forms.CheckBox()
        Me.NUM_最大画像枚数 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BTN_画像縮小 = New System.Windows.Forms.Button()
        Me.BTN_画像拡大 = New System.Windows.Forms.Button()
        Me.BTN_画像一括削除 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMB_画像形式 = New System.Windows.Forms.ComboBox()
        Me.LAB_メッセージ = New System.Windows.Forms.Label()
        Me.BTN_ファイル選択 = New System.Windows.Forms.Button()
        Me.LAB_対象ファイルパス = New System.Windows.Forms.Label()
        Me.ToolTip_ツールチップ = New System.Windows.Forms.ToolTip(Me.components)
        Me.DS_DATATSET1 = New NAME_動画再生くん.DS_DATATSET()
        Me.BTN_履歴参照 = New System.Windows.Forms.Button()
        Me.BTN_使い方 = New System.Windows.Forms.Button()
        CType(Me.PIC_動画再生用, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_フレーム番号, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_ひな型画像, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPLIT_全体, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SPLIT_全体.Panel1.SuspendLayout()
        Me.SPLIT_全体.Panel2.SuspendLayout()
        Me.SPLIT_全体.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUM_最大画像枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS_DATATSET1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_再生
        '
        Me.BTN_再生.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_再生.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_再生.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTN_再生.Location = New System.Drawing.Point(142, 11)
        Me.BTN_再生.Name = "BTN_再生"
        Me.BTN_再生.Size = New System.Drawing.Size(77, 43)
        Me.BTN_再生.TabIndex = 0
        Me.BTN_再生.TabStop = False
        Me.BTN_再生.Tag = "※動画再生を開始します。"
        Me.BTN_再生.Text = "再生"
        Me.BTN_再生.UseVisualStyleBackColor = True
        '
        'PIC_動画再生用
        '
        Me.PIC_動画再生用.BackColor = System.Drawing.Color.DimGray
        Me.PIC_動画再生用.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PIC_動画再生用.Location = New System.Drawing.Point(4, 4)
        Me.PIC_動画再生用.Name = "PIC_動画再生用"
        Me.PIC_動画再生用.Padding = New System.Windows.Forms.Padding(5)
        Me.PIC_動画再生用.Size = New System.Drawing.Size(590, 493)
        Me.PIC_動画再生用.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_動画再生用.TabIndex = 1
        Me.PIC_動画再生用.TabStop = False
        '
        'LAB_録画時間
        '
        Me.LAB_録画時間.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LAB_録画時間.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LAB_録画時間.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LAB_録画時間.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LAB_録画時間.Location = New System.Drawing.Point(71, 516)
        Me.LAB_録画時間.Name = "LAB_録画時間"
        Me.LAB_録画時間.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.LAB_録画時間.Size = New System.Drawing.Size(87, 23)
        Me.LAB_録画時間.TabIndex = 3
        Me.LAB_録画時間.Tag = "※動画の記録時間が表示されます。"
        Me.LAB_録画時間.Text = "録画時間"
        Me.LAB_録画時間.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(9, 516)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "再生時間"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(77, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "再生速度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_停止
        '
        Me.BTN_停止.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_停止.Enabled = False
        Me.BTN_停止.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_停止.ForeColor = System.Drawing.Color.Maroon
        Me.BTN_停止.Location = New System.Drawing.Point(298, 11)
        Me.BTN_停止.Name = "BTN_停止"
        Me.BTN_停止.Size = New System.Drawing.Size(65, 42)
        Me.BTN_停止.TabIndex = 6
        Me.BTN_停止.TabStop = False
        Me.BTN_停止.Tag = "※動画再生を停止します。"
        Me.BTN_停止.Text = "停止"
        Me.BTN_停止.UseVisualStyleBackColor = True
        '
        'TrackBar_フレーム番号
        '
        Me.TrackBar_フレーム番号.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar_フレーム番号.AutoSize = False
        Me.TrackBar_フレーム番号.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar_フレーム番号.Enabled = False
        Me.TrackBar_フレーム番号.LargeChange = 1
        Me.TrackBar_フレーム番号.Location = New System.Drawing.Point(56, 546)
        Me.TrackBar_フレーム番号.Minimum = 1
        Me.TrackBar_フレーム番号.Name = "TrackBar_フレーム番号"
        Me.TrackBar_フレーム番号.Size = New System.Drawing.Size(546, 27)
        Me.TrackBar_フレーム番号.TabIndex = 7
        Me.TrackBar_フレーム番号.TabStop = False
        Me.TrackBar_フレーム番号.Tag = "※再生位置：ドラッグや矢印キーで変更が可能です。"
        Me.TrackBar_フレーム番号.Value = 1
        '
        'LAB_フレーム位置
        '
        Me.LAB_フレーム位置.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LAB_フレーム位置.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LAB_フレーム位置.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LAB_フレーム位置.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LAB_フレーム位置.ForeColor = System.Drawing.Color.Black
        Me.LAB_フレーム位置.Location = New System.Drawing.Point(166, 515)
        Me.LAB_フレーム位置.Name = "LAB_フレーム位置"
        Me.LAB_フレーム位置.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.LAB_フレーム位置.Size = New System.Drawing.Size(121, 25)
        Me.LAB_フレーム位置.TabIndex = 8
        Me.LAB_フレーム位置.Tag = "※動画の再生中フレームと全フレーム数が表示されます。"
        Me.LAB_フレーム位置.Text = "フレーム"
        Me.LAB_フレーム位置.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_コマ戻し
        '
        Me.BTN_コマ戻し.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_コマ戻し.Location = New System.Drawing.Point(390, 514)
        Me.BTN_コマ戻し.Name = "BTN_コマ戻し"
        Me.BTN_コマ戻し.Size = New System.Drawing.Size(99, 26)
        Me.BTN_コマ戻し.TabIndex = 9
        Me.BTN_コマ戻し.TabStop = False
        Me.BTN_コマ戻し.Tag = "※表示中のフレームを戻します。（F11の押下で連続処理）"
        Me.BTN_コマ戻し.Text = "←コマ戻し(F11)"
        Me.BTN_コマ戻し.UseVisualStyleBackColor = True
        '
        'BTN_コマ送り
        '
        Me.BTN_コマ送り.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_コマ送り.Location = New System.Drawing.Point(493, 514)
        Me.BTN_コマ送り.Name = "BTN_コマ送り"
        Me.BTN_コマ送り.Size = New System.Drawing.Size(97, 26)
        Me.BTN_コマ送り.TabIndex = 10
        Me.BTN_コマ送り.TabStop = False
        Me.BTN_コマ送り.Tag = "※表示中のフレームを進めます。（F12の押下で連続処理）"
        Me.BTN_コマ送り.Text = "(F12)コマ送り→"
        Me.BTN_コマ送り.UseVisualStyleBackColor = True
        '
        'CMB_再生速度
        '
        Me.CMB_再生速度.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CMB_再生速度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_再生速度.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMB_再生速度.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "1.0", "1.5", "2.0", "2.5", "3.0", "4.0", "5.0", "6.0", "7.0", "8.0", "9.0", "10.0", "20.0"})
        Me.CMB_再生速度.Location = New System.Drawing.Point(77, 31)
        Me.CMB_再生速度.Name = "CMB_再生速度"
        Me.CMB_再生速度.Size = New System.Drawing.Size(60, 23)
        Me.CMB_再生速度.TabIndex = 11
        Me.CMB_再生速度.TabStop = False
        Me.CMB_再生速度.Tag = "※再生スピードを選択します。"
        '
        'FLOW_画像表示
        '
        Me.FLOW_画像表示.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FLOW_画像表示.AutoScroll = True
        Me.FLOW_画像表示.BackColor = System.Drawing.Color.Gainsboro
        Me.FLOW_画像表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FLOW_画像表示.Location = New System.Drawing.Point(5, 33)
        Me.FLOW_画像表示.Margin = New System.Windows.Forms.Padding(0)
        Me.FLOW_画像表示.Name = "FLOW_画像表示"
        Me.FLOW_画像表示.Padding = New System.Windows.Forms.Padding(4)
        Me.FLOW_画像表示.Size = New System.Drawing.Size(361, 571)
        Me.FLOW_画像表示.TabIndex = 14
        Me.FLOW_画像表示.Tag = "※画像クリックで画像編集ソフトが起動されます。（保存、編集、印刷などが操作可能)"
        '
        'PIC_ひな型画像
        '
        Me.PIC_ひな型画像.BackColor = System.Drawing.Color.Black
        Me.PIC_ひな型画像.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PIC_ひな型画像.Location = New System.Drawing.Point(459, 8)
        Me.PIC_ひな型画像.Name = "PIC_ひな型画像"
        Me.PIC_ひな型画像.Padding = New System.Windows.Forms.Padding(2)
        Me.PIC_ひな型画像.Size = New System.Drawing.Size(80, 80)
        Me.PIC_ひな型画像.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_ひな型画像.TabIndex = 15
        Me.PIC_ひな型画像.TabStop = False
        Me.PIC_ひな型画像.Tag = ""
        Me.PIC_ひな型画像.Visible = False
        '
        'SPLIT_全体
        '
        Me.SPLIT_全体.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SPLIT_全体.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPLIT_全体.Location = New System.Drawing.Point(8, 41)
        Me.SPLIT_全体.Name = "SPLIT_全体"
        '
        'SPLIT_全体.Panel1
        '
        Me.SPLIT_全体.Panel1.Controls.Add(Me.BTN_コマ画像)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.BTN_先頭)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.Panel1)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.BTN_コマ送り)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.GroupBox1)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.BTN_コマ戻し)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.LAB_録画時間)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.Label1)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.TrackBar_フレーム番号)
        Me.SPLIT_全体.Panel1.Controls.Add(Me.LAB_フレーム位置)
        Me.SPLIT_全体.Panel1MinSize = 600
        '
        'SPLIT_全体.Panel2
        '
        Me.SPLIT_全体.Panel2.Controls.Add(Me.CHK_モノクロ)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.NUM_最大画像枚数)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.Label5)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.BTN_画像縮小)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.BTN_画像拡大)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.BTN_画像一括削除)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.Label3)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.CMB_画像形式)
        Me.SPLIT_全体.Panel2.Controls.Add(Me.FLOW_画像表示)
        Me.SPLIT_全体.Panel2MinSize = 200
        Me.SPLIT_全体.Size = New System.Drawing.Size(992, 639)
        Me.SPLIT_全体.SplitterDistance = 614
        Me.SPLIT_全体.TabIndex = 17
        Me.SPLIT_全体.TabStop = False
        '
        'BTN_コマ画像
        '
        Me.BTN_コマ画像.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_コマ画像.Location = New System.Drawing.Point(289, 514)
        Me.BTN_コマ画像.Name = "BTN_コマ画像"
        Me.BTN_コマ画像.Size = New System.Drawing.Size(64, 26)
        Me.BTN_コマ画像.TabIndex = 20
        Me.BTN_コマ画像.TabStop = False
        Me.BTN_コマ画像.Tag = "※現在の表示中フレームの画像を作成します。"
        Me.BTN_コマ画像.Text = "画像出力"
        Me.BTN_コマ画像.UseVisualStyleBackColor = True
        '
        'BTN_先頭
        '
        Me.BTN_先頭.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_先頭.Location = New System.Drawing.Point(9, 543)
        Me.BTN_先頭.Name = "BTN_先頭"
        Me.BTN_先頭.Size = New System.Drawing.Size(42, 30)
        Me.BTN_先頭.TabIndex = 19
        Me.BTN_先頭.TabStop = False
        Me.BTN_先頭.Tag = "※再生位置を先頭に戻します。"
        Me.BTN_先頭.Text = "先頭"
        Me.BTN_先頭.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PIC_ひな型画像)
        Me.Panel1.Controls.Add(Me.PIC_動画再生用)
        Me.Panel1.Location = New System.Drawing.Point(7, 8)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(600, 503)
        Me.Panel1.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CMB_フレーム記録)
        Me.GroupBox1.Controls.Add(Me.BTN_記憶)
        Me.GroupBox1.Controls.Add(Me.BTN_記憶復元)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CMB_回転)
        Me.GroupBox1.Controls.Add(Me.CHK_画像作成あり)
        Me.GroupBox1.Controls.Add(Me.BTN_再生)
        Me.GroupBox1.Controls.Add(Me.BTN_停止)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CMB_再生速度)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 573)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 59)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'CMB_フレーム記録
        '
        Me.CMB_フレーム記録.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_フレーム記録.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMB_フレーム記録.FormattingEnabled = True
        Me.CMB_フレーム記録.Location = New System.Drawing.Point(460, 31)
        Me.CMB_フレーム記録.Name = "CMB_フレーム記録"
        Me.CMB_フレーム記録.Size = New System.Drawing.Size(77, 21)
        Me.CMB_フレーム記録.TabIndex = 24
        Me.CMB_フレーム記録.TabStop = False
        '
        'BTN_記憶
        '
        Me.BTN_記憶.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_記憶.Enabled = False
        Me.BTN_記憶.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_記憶.Location = New System.Drawing.Point(374, 28)
        Me.BTN_記憶.Name = "BTN_記憶"
        Me.BTN_記憶.Size = New System.Drawing.Size(84, 26)
        Me.BTN_記憶.TabIndex = 21
        Me.BTN_記憶.TabStop = False
        Me.BTN_記憶.Tag = "※現在のフレーム位置を記録します。"
        Me.BTN_記憶.Text = "フレーム記憶"
        Me.BTN_記憶.UseVisualStyleBackColor = True
        '
        'BTN_記憶復元
        '
        Me.BTN_記憶復元.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_記憶復元.Enabled = False
        Me.BTN_記憶復元.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_記憶復元.Location = New System.Drawing.Point(539, 27)
        Me.BTN_記憶復元.Name = "BTN_記憶復元"
        Me.BTN_記憶復元.Size = New System.Drawing.Size(44, 26)
        Me.BTN_記憶復元.TabIndex = 22
        Me.BTN_記憶復元.TabStop = False
        Me.BTN_記憶復元.Tag = "※記憶したフレーム位置を復元します。"
        Me.BTN_記憶復元.Text = "復元"
        Me.BTN_記憶復元.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(12, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "回転"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CMB_回転
        '
        Me.CMB_回転.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CMB_回転.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_回転.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMB_回転.Items.AddRange(New Object() {"なし", "左", "右"})
        Me.CMB_回転.Location = New System.Drawing.Point(12, 31)
        Me.CMB_回転.Name = "CMB_回転"
        Me.CMB_回転.Size = New System.Drawing.Size(54, 23)
        Me.CMB_回転.TabIndex = 14
        Me.CMB_回転.TabStop = False
        Me.CMB_回転.Tag = ""
        '
        'CHK_画像作成あり
        '
        Me.CHK_画像作成あり.AutoSize = True
        Me.CHK_画像作成あり.Location = New System.Drawing.Point(223, 33)
        Me.CHK_画像作成あり.Name = "CHK_画像作成あり"
        Me.CHK_画像作成あり.Size = New System.Drawing.Size(72, 16)
        Me.CHK_画像作成あり.TabIndex = 12
        Me.CHK_画像作成あり.TabStop = False
        Me.CHK_画像作成あり.Tag = "※チェックをオンにすると再生フレームを画像一覧に表示します。"
        Me.CHK_画像作成あり.Text = "画像出力"
        Me.CHK_画像作成あり.UseVisualStyleBackColor = True
        '
        'CHK_モノクロ
        '
        Me.CHK_モノクロ.AutoSize = True
        Me.CHK_モノクロ.Location = New System.Drawing.Point(159, 10)
        Me.CHK_モノクロ.Name = "CHK_モノクロ"
        Me.CHK_モノクロ.Size = New System.Drawing.Size(58, 16)
        Me.CHK_モノクロ.TabIndex = 27
        Me.CHK_モノクロ.TabStop = False
        Me.CHK_モノクロ.Tag = "※チェックをオンにするとモノクロで画像の作成を行います。"
        Me.CHK_モノクロ.Text = "モノクロ"
        Me.CHK_モノクロ.UseVisualStyleBackColor = True
        '
        'NUM_最大画像枚数
        '
        Me.NUM_最大画像枚数.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUM_最大画像枚数.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUM_最大画像枚数.Location = New System.Drawing.Point(285, 6)
        Me.NUM_最大画像枚数.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUM_最大画像枚数.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUM_最大画像枚数.Name = "NUM_最大画像枚数"
        Me.NUM_最大画像枚数.Size = New System.Drawing.Size(78, 22)
        Me.NUM_最大画像枚数.TabIndex = 26
        Me.NUM_最大画像枚数.TabStop = False
        Me.NUM_最大画像枚数.Tag = "※再生中に出力される画像の細田尾数を設定します"
        Me.NUM_最大画像枚数.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUM_最大画像枚数.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(248, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 22)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "枚数"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_画像縮小
        '
        Me.BTN_画像縮小.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_画像縮小.Enabled = False
        Me.BTN_画像縮小.Location = New System.Drawing.Point(102, 609)
        Me.BTN_画像縮小.Name = "BTN_画像縮小"
        Me.BTN_画像縮小.Size = New System.Drawing.Size(48, 22)
        Me.BTN_画像縮小.TabIndex = 20
        Me.BTN_画像縮小.TabStop = False
        Me.BTN_画像縮小.Tag = "※画像サイズを縮小します。"
        Me.BTN_画像縮小.Text = "（－）"
        Me.BTN_画像縮小.UseVisualStyleBackColor = True
        '
        'BTN_画像拡大
        '
        Me.BTN_画像拡大.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_画像拡大.Enabled = False
        Me.BTN_画像拡大.Location = New System.Drawing.Point(153, 609)
        Me.BTN_画像拡大.Name = "BTN_画像拡大"
        Me.BTN_画像拡大.Size = New System.Drawing.Size(48, 22)
        Me.BTN_画像拡大.TabIndex = 21
        Me.BTN_画像拡大.TabStop = False
        Me.BTN_画像拡大.Tag = "※画像サイズを拡大します。"
        Me.BTN_画像拡大.Text = "（＋）"
        Me.BTN_画像拡大.UseVisualStyleBackColor = True
        '
        'BTN_画像一括削除
        '
        Me.BTN_画像一括削除.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTN_画像一括削除.Location = New System.Drawing.Point(5, 609)
        Me.BTN_画像一括削除.Name = "BTN_画像一括削除"
        Me.BTN_画像一括削除.Size = New System.Drawing.Size(80, 23)
        Me.BTN_画像一括削除.TabIndex = 24
        Me.BTN_画像一括削除.TabStop = False
        Me.BTN_画像一括削除.Tag = "※全ての画像を削除します。"
        Me.BTN_画像一括削除.Text = "画像削除"
        Me.BTN_画像一括削除.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(5, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "画像形式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CMB_画像形式
        '
        Me.CMB_画像形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_画像形式.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMB_画像形式.Items.AddRange(New Object() {"PNG", "JPEG", "BMP"})
        Me.CMB_画像形式.Location = New System.Drawing.Point(64, 6)
        Me.CMB_画像形式.Name = "CMB_画像形式"
        Me.CMB_画像形式.Size = New System.Drawing.Size(80, 23)
        Me.CMB_画像形式.TabIndex = 23
        Me.CMB_画像形式.TabStop = False
        Me.CMB_画像形式.Tag = "※画像クリック時に作成される画像ファイルの拡張子を選択します。"
        '
        'LAB_メッセージ
        '
        Me.LAB_メッセージ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LAB_メッセージ.BackColor = System.Drawing.Color.Black
        Me.LAB_メッセージ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LAB_メッセージ.ForeColor = System.Drawing.Color.Transparent
        Me.LAB_メッセージ.Location = New System.Drawing.Point(8, 684)
        Me.LAB_メッセージ.Name = "LAB_メッセージ"
        Me.LAB_メッセージ.Size = New System.Drawing.Size(991, 21)
        Me.LAB_メッセージ.TabIndex = 18
        Me.LAB_メッセージ.Text = "※ボタン等の機能説明の表示域です。"
        Me.LAB_メッセージ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTN_ファイル選択
        '
        Me.BTN_ファイル選択.Location = New System.Drawing.Point(105, 7)
        Me.BTN_ファイル選択.Name = "BTN_ファイル選択"
        Me.BTN_ファイル選択.Size = New System.Drawing.Size(93, 26)
        Me.BTN_ファイル選択.TabIndex = 22
        Me.BTN_ファイル選択.TabStop = False
        Me.BTN_ファイル選択.Tag = "※ファイル選択ウィンドウが起動されます。"
        Me.BTN_ファイル選択.Text = "ファイル参照"
        Me.BTN_ファイル選択.UseVisualStyleBackColor = True
        '
        'LAB_対象ファイルパス
        '
        Me.LAB_対象ファイルパス.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LAB_対象ファイルパス.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LAB_対象ファイルパス.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LAB_対象ファイルパス.Location = New System.Drawing.Point(201, 9)
        Me.LAB_対象ファイルパス.Name = "LAB_対象ファイルパス"
        Me.LAB_対象ファイルパス.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.LAB_対象ファイルパス.Size = New System.Drawing.Size(705, 23)
        Me.LAB_対象ファイルパス.TabIndex = 23
        Me.LAB_対象ファイルパス.Tag = "※動画のファイルパスが表示されます。"
        Me.LAB_対象ファイルパス.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip_ツールチップ
        '
        Me.ToolTip_ツールチップ.AutoPopDelay = 10000
        Me.ToolTip_ツールチップ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip_ツールチップ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolTip_ツールチップ.InitialDelay = 100
        Me.ToolTip_ツールチップ.ReshowDelay = 100
        Me.ToolTip_ツールチップ.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'DS_DATATSET1
        '
        Me.DS_DATATSET1.DataSetName = "DS_DATATSET"
        Me.DS_DATATSET1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BTN_履歴参照
        '
        Me.BTN_履歴参照.Location = New System.Drawing.Point(8, 6)
        Me.BTN_履歴参照.Name = "BTN_履歴参照"
        Me.BTN_履歴参照.Size = New System.Drawing.Size(83, 26)
        Me.BTN_履歴参照.TabIndex = 24
        Me.BTN_履歴参照.TabStop = False
        Me.BTN_履歴参照.Tag = "※参照したファイル履歴ウィンドウが起動されます。"
        Me.BTN_履歴参照.Text = "履歴"
        Me.BTN_履歴参照.UseVisualStyleBackColor = True
        '
        'BTN_使い方
        '
        Me.BTN_使い方.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_使い方.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.BTN_使い方.Location = New System.Drawing.Point(921, 9)
        Me.BTN_使い方.Name = "BTN_使い方"
        Me.BTN_使い方.Size = New System.Drawing.Size(79, 28)
        Me.BTN_使い方.TabIndex = 39
        Me.BTN_使い方.TabStop = False
        Me.BTN_使い方.Text = "使い方"
        Me.BTN_使い方.UseVisualStyleBackColor = True
        '
        'F10_メイン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 711)
        Me.Controls.Add(Me.BTN_使い方)
        Me.Controls.Add(Me.BTN_履歴参照)
        Me.Controls.Add(Me.LAB_対象ファイルパス)
        Me.Controls.Add(Me.BTN_ファイル選択)
        Me.Controls.Add(Me.LAB_メッセージ)
        Me.Controls.Add(Me.SPLIT_全体)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1024, 750)
        Me.Name = "F10_メイン"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メイン"
        CType(Me.PIC_動画再生用, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_フレーム番号, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_ひな型画像, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SPLIT_全体.Panel1.ResumeLayout(False)
        Me.SPLIT_全体.Panel2.ResumeLayout(False)
        Me.SPLIT_全体.Panel2.PerformLayout()
        CType(Me.SPLIT_全体, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SPLIT_全体.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUM_最大画像枚数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS_DATATSET1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BTN_再生 As Button
    Friend WithEvents PIC_動画再生用 As PictureBox
    Friend WithEvents LAB_録画時間 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents BTN_停止 As Button
    Friend WithEvents TrackBar_フレーム番号 As TrackBar
    Friend WithEvents LAB_フレーム位置 As Label
    Friend WithEvents BTN_コマ戻し As Button
    Friend WithEvents BTN_コマ送り As Button
    Friend WithEvents CMB_再生速度 As ComboBox
    Friend WithEvents FLOW_画像表示 As FlowLayoutPanel
    Friend WithEvents PIC_ひな型画像 As PictureBox
    Friend WithEvents SPLIT_全体 As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CHK_画像作成あり As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LAB_メッセージ As Label
    Friend WithEvents BTN_先頭 As Button
    Friend WithEvents BTN_画像拡大 As Button
    Friend WithEvents BTN_画像縮小 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents CMB_画像形式 As ComboBox
    Friend WithEvents BTN_ファイル選択 As Button
    Friend WithEvents LAB_対象ファイルパス As Label
    Friend WithEvents BTN_画像一括削除 As Button
    Friend WithEvents BTN_コマ画像 As Button
    Friend WithEvents ToolTip_ツールチップ As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents CMB_回転 As ComboBox
    Friend WithEvents DS_DATATSET1 As DS_DATATSET
    Friend WithEvents BTN_履歴参照 As Button
    Friend WithEvents BTN_記憶 As Button
    Friend WithEvents BTN_記憶復元 As Button
    Friend WithEvents NUM_最大画像枚数 As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents CHK_モノクロ As CheckBox
    Friend WithEvents CMB_フレーム記録 As ComboBox
    Friend WithEvents BTN_使い方 As Button
End Class
