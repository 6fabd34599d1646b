<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.wb1 = New System.Windows.Forms.WebBrowser
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.wb2 = New System.Windows.Forms.WebBrowser
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.wb3 = New System.Windows.Forms.WebBrowser
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ProgressBar4 = New System.Windows.Forms.ProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.wb4 = New System.Windows.Forms.WebBrowser
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ProgressBar5 = New System.Windows.Forms.ProgressBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.wb5 = New System.Windows.Forms.WebBrowser
        Me.GroupBox3 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.Panel
        Me.butGSearch = New System.Windows.Forms.Button
        Me.butAb = New System.Windows.Forms.Button
        Me.butRefresh = New System.Windows.Forms.Button
        Me.butGoBack = New System.Windows.Forms.Button
        Me.butNavigate = New System.Windows.Forms.Button
        Me.adr = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ブラウザToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.インスタンス初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.印刷プレビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.設定ファイルを削除するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.設定を今すぐ保存するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.WindowsUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.以前のバージョンの設定を移行するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前に戻るToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.次に進むToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ブックマークToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ブックマークに追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.を開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.を削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrtChkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AbDisposeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ポップアップブロックを利用するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.インターネットオプションToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ページ情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.WaitDisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(592, 292)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.wb1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(584, 267)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 246)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(578, 18)
        Me.Panel2.TabIndex = 3
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(350, 0)
        Me.ProgressBar1.MarqueeAnimationSpeed = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(228, 18)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 1
        Me.ProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(116, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Application Initialized."
        '
        'wb1
        '
        Me.wb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(585, 243)
        Me.wb1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.AllowDrop = True
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.wb2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(584, 267)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.ProgressBar2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(3, 246)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(578, 18)
        Me.Panel3.TabIndex = 2
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ProgressBar2.Location = New System.Drawing.Point(350, 0)
        Me.ProgressBar2.MarqueeAnimationSpeed = 10
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(228, 18)
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar2.TabIndex = 1
        Me.ProgressBar2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(116, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Application Initialized."
        '
        'wb2
        '
        Me.wb2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb2.Location = New System.Drawing.Point(-1, 0)
        Me.wb2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb2.Name = "wb2"
        Me.wb2.Size = New System.Drawing.Size(585, 243)
        Me.wb2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.AllowDrop = True
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Controls.Add(Me.wb3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(584, 267)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.ProgressBar3)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(3, 246)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(578, 18)
        Me.Panel4.TabIndex = 2
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar3.Location = New System.Drawing.Point(350, 0)
        Me.ProgressBar3.MarqueeAnimationSpeed = 10
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(228, 18)
        Me.ProgressBar3.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar3.TabIndex = 1
        Me.ProgressBar3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(116, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Application Initialized."
        '
        'wb3
        '
        Me.wb3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb3.Location = New System.Drawing.Point(0, 0)
        Me.wb3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb3.Name = "wb3"
        Me.wb3.Size = New System.Drawing.Size(585, 243)
        Me.wb3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.AllowDrop = True
        Me.TabPage4.Controls.Add(Me.Panel5)
        Me.TabPage4.Controls.Add(Me.wb4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(584, 267)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.ProgressBar4)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(3, 246)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(578, 18)
        Me.Panel5.TabIndex = 2
        '
        'ProgressBar4
        '
        Me.ProgressBar4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar4.Location = New System.Drawing.Point(350, 0)
        Me.ProgressBar4.MarqueeAnimationSpeed = 10
        Me.ProgressBar4.Name = "ProgressBar4"
        Me.ProgressBar4.Size = New System.Drawing.Size(228, 18)
        Me.ProgressBar4.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar4.TabIndex = 1
        Me.ProgressBar4.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(116, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Application Initialized."
        '
        'wb4
        '
        Me.wb4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb4.Location = New System.Drawing.Point(0, 0)
        Me.wb4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb4.Name = "wb4"
        Me.wb4.Size = New System.Drawing.Size(584, 243)
        Me.wb4.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.AllowDrop = True
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.wb5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(584, 267)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.ProgressBar5)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 246)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(578, 18)
        Me.Panel1.TabIndex = 2
        '
        'ProgressBar5
        '
        Me.ProgressBar5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar5.Location = New System.Drawing.Point(350, 0)
        Me.ProgressBar5.MarqueeAnimationSpeed = 10
        Me.ProgressBar5.Name = "ProgressBar5"
        Me.ProgressBar5.Size = New System.Drawing.Size(228, 18)
        Me.ProgressBar5.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar5.TabIndex = 1
        Me.ProgressBar5.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(116, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Application Initialized."
        '
        'wb5
        '
        Me.wb5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb5.Location = New System.Drawing.Point(0, 0)
        Me.wb5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb5.Name = "wb5"
        Me.wb5.Size = New System.Drawing.Size(584, 243)
        Me.wb5.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 80)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(592, 292)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.Text = "GroupBox3"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butGSearch)
        Me.GroupBox1.Controls.Add(Me.butAb)
        Me.GroupBox1.Controls.Add(Me.butRefresh)
        Me.GroupBox1.Controls.Add(Me.butGoBack)
        Me.GroupBox1.Controls.Add(Me.butNavigate)
        Me.GroupBox1.Controls.Add(Me.adr)
        Me.GroupBox1.Controls.Add(Me.MenuStrip1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(592, 80)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "GroupBox1"
        '
        'butGSearch
        '
        Me.butGSearch.Location = New System.Drawing.Point(256, 49)
        Me.butGSearch.Name = "butGSearch"
        Me.butGSearch.Size = New System.Drawing.Size(75, 23)
        Me.butGSearch.TabIndex = 5
        Me.butGSearch.Text = "Google検索"
        Me.butGSearch.UseVisualStyleBackColor = True
        '
        'butAb
        '
        Me.butAb.Location = New System.Drawing.Point(175, 49)
        Me.butAb.Name = "butAb"
        Me.butAb.Size = New System.Drawing.Size(75, 23)
        Me.butAb.TabIndex = 4
        Me.butAb.Text = "about:blank"
        Me.butAb.UseVisualStyleBackColor = True
        '
        'butRefresh
        '
        Me.butRefresh.Location = New System.Drawing.Point(94, 49)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(75, 23)
        Me.butRefresh.TabIndex = 3
        Me.butRefresh.Text = "更新"
        Me.butRefresh.UseVisualStyleBackColor = True
        '
        'butGoBack
        '
        Me.butGoBack.Location = New System.Drawing.Point(13, 49)
        Me.butGoBack.Name = "butGoBack"
        Me.butGoBack.Size = New System.Drawing.Size(75, 23)
        Me.butGoBack.TabIndex = 2
        Me.butGoBack.Text = "戻る"
        Me.butGoBack.UseVisualStyleBackColor = True
        '
        'butNavigate
        '
        Me.butNavigate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNavigate.Location = New System.Drawing.Point(505, 51)
        Me.butNavigate.Name = "butNavigate"
        Me.butNavigate.Size = New System.Drawing.Size(75, 23)
        Me.butNavigate.TabIndex = 1
        Me.butNavigate.Text = "移動"
        Me.butNavigate.UseVisualStyleBackColor = True
        '
        'adr
        '
        Me.adr.AllowDrop = True
        Me.adr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.adr.Location = New System.Drawing.Point(0, 24)
        Me.adr.MaxLength = 3276700
        Me.adr.Name = "adr"
        Me.adr.Size = New System.Drawing.Size(592, 19)
        Me.adr.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ブラウザToolStripMenuItem, Me.前に戻るToolStripMenuItem, Me.次に進むToolStripMenuItem, Me.ブックマークToolStripMenuItem, Me.ConfigToolStripMenuItem, Me.バージョン情報ToolStripMenuItem, Me.ページ情報ToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(592, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ブラウザToolStripMenuItem
        '
        Me.ブラウザToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.インスタンス初期化ToolStripMenuItem, Me.ToolStripSeparator1, Me.印刷プレビューToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.ToolStripSeparator5, Me.設定ファイルを削除するToolStripMenuItem, Me.設定を今すぐ保存するToolStripMenuItem, Me.ToolStripSeparator4, Me.WindowsUpdateToolStripMenuItem, Me.ToolStripSeparator6, Me.終了ToolStripMenuItem, Me.以前のバージョンの設定を移行するToolStripMenuItem})
        Me.ブラウザToolStripMenuItem.Name = "ブラウザToolStripMenuItem"
        Me.ブラウザToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ブラウザToolStripMenuItem.Text = "ブラウザ"
        '
        'インスタンス初期化ToolStripMenuItem
        '
        Me.インスタンス初期化ToolStripMenuItem.Name = "インスタンス初期化ToolStripMenuItem"
        Me.インスタンス初期化ToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.インスタンス初期化ToolStripMenuItem.Text = "タブを初期化"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(232, 6)
        '
        '印刷プレビューToolStripMenuItem
        '
        Me.印刷プレビューToolStripMenuItem.Name = "印刷プレビューToolStripMenuItem"
        Me.印刷プレビューToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.印刷プレビューToolStripMenuItem.Text = "印刷プレビュー"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.印刷ToolStripMenuItem.Text = "印刷"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(232, 6)
        '
        '設定ファイルを削除するToolStripMenuItem
        '
        Me.設定ファイルを削除するToolStripMenuItem.Name = "設定ファイルを削除するToolStripMenuItem"
        Me.設定ファイルを削除するToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.設定ファイルを削除するToolStripMenuItem.Text = "設定ファイルを削除する"
        '
        '設定を今すぐ保存するToolStripMenuItem
        '
        Me.設定を今すぐ保存するToolStripMenuItem.Name = "設定を今すぐ保存するToolStripMenuItem"
        Me.設定を今すぐ保存するToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.設定を今すぐ保存するToolStripMenuItem.Text = "設定を今すぐ保存する"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(232, 6)
        '
        'WindowsUpdateToolStripMenuItem
        '
        Me.WindowsUpdateToolStripMenuItem.Name = "WindowsUpdateToolStripMenuItem"
        Me.WindowsUpdateToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.WindowsUpdateToolStripMenuItem.Text = "Windows Update"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(232, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '以前のバージョンの設定を移行するToolStripMenuItem
        '
        Me.以前のバージョンの設定を移行するToolStripMenuItem.Name = "以前のバージョンの設定を移行するToolStripMenuItem"
        Me.以前のバージョンの設定を移行するToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.以前のバージョンの設定を移行するToolStripMenuItem.Text = "以前のバージョンの設定を移行する"
        Me.以前のバージョンの設定を移行するToolStripMenuItem.Visible = False
        '
        '前に戻るToolStripMenuItem
        '
        Me.前に戻るToolStripMenuItem.Name = "前に戻るToolStripMenuItem"
        Me.前に戻るToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.前に戻るToolStripMenuItem.Text = "前に戻る"
        '
        '次に進むToolStripMenuItem
        '
        Me.次に進むToolStripMenuItem.Name = "次に進むToolStripMenuItem"
        Me.次に進むToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.次に進むToolStripMenuItem.Text = "次に進む"
        '
        'ブックマークToolStripMenuItem
        '
        Me.ブックマークToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ブックマークに追加ToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripComboBox1, Me.を開くToolStripMenuItem, Me.を削除ToolStripMenuItem})
        Me.ブックマークToolStripMenuItem.Name = "ブックマークToolStripMenuItem"
        Me.ブックマークToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.ブックマークToolStripMenuItem.Text = "ブックマーク"
        '
        'ブックマークに追加ToolStripMenuItem
        '
        Me.ブックマークに追加ToolStripMenuItem.Name = "ブックマークに追加ToolStripMenuItem"
        Me.ブックマークに追加ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ブックマークに追加ToolStripMenuItem.Text = "ブックマークに追加"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(257, 6)
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.MaxDropDownItems = 100
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(200, 20)
        '
        'を開くToolStripMenuItem
        '
        Me.を開くToolStripMenuItem.Name = "を開くToolStripMenuItem"
        Me.を開くToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.を開くToolStripMenuItem.Text = "　を開く"
        '
        'を削除ToolStripMenuItem
        '
        Me.を削除ToolStripMenuItem.Name = "を削除ToolStripMenuItem"
        Me.を削除ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.を削除ToolStripMenuItem.Text = "　を削除"
        '
        'ConfigToolStripMenuItem
        '
        Me.ConfigToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrtChkToolStripMenuItem, Me.AbDisposeToolStripMenuItem, Me.ポップアップブロックを利用するToolStripMenuItem, Me.WaitDisToolStripMenuItem, Me.ToolStripSeparator3, Me.インターネットオプションToolStripMenuItem1})
        Me.ConfigToolStripMenuItem.Name = "ConfigToolStripMenuItem"
        Me.ConfigToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ConfigToolStripMenuItem.Text = "設定"
        '
        'PrtChkToolStripMenuItem
        '
        Me.PrtChkToolStripMenuItem.CheckOnClick = True
        Me.PrtChkToolStripMenuItem.Name = "PrtChkToolStripMenuItem"
        Me.PrtChkToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.PrtChkToolStripMenuItem.Text = "利用可能なプロトコルを制限する"
        '
        'AbDisposeToolStripMenuItem
        '
        Me.AbDisposeToolStripMenuItem.CheckOnClick = True
        Me.AbDisposeToolStripMenuItem.Name = "AbDisposeToolStripMenuItem"
        Me.AbDisposeToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AbDisposeToolStripMenuItem.Text = "about:blankでタブを初期化する"
        '
        'ポップアップブロックを利用するToolStripMenuItem
        '
        Me.ポップアップブロックを利用するToolStripMenuItem.CheckOnClick = True
        Me.ポップアップブロックを利用するToolStripMenuItem.Name = "ポップアップブロックを利用するToolStripMenuItem"
        Me.ポップアップブロックを利用するToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ポップアップブロックを利用するToolStripMenuItem.Text = "ポップアップブロックを利用する"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(221, 6)
        '
        'インターネットオプションToolStripMenuItem1
        '
        Me.インターネットオプションToolStripMenuItem1.Name = "インターネットオプションToolStripMenuItem1"
        Me.インターネットオプションToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.インターネットオプションToolStripMenuItem1.Text = "インターネットオプション"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ページ情報ToolStripMenuItem
        '
        Me.ページ情報ToolStripMenuItem.Name = "ページ情報ToolStripMenuItem"
        Me.ページ情報ToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ページ情報ToolStripMenuItem.Text = "ページ情報"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(41, 20)
        Me.ToolStripMenuItem1.Text = "終了"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(592, 372)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'WaitDisToolStripMenuItem
        '
        Me.WaitDisToolStripMenuItem.CheckOnClick = True
        Me.WaitDisToolStripMenuItem.Name = "WaitDisToolStripMenuItem"
        Me.WaitDisToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.WaitDisToolStripMenuItem.Text = "タブ初期化時に3秒ウェイトする"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 372)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SimpleWebBrowser"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.Panel
    Friend WithEvents adr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.Panel
    Public WithEvents butNavigate As System.Windows.Forms.Button
    Friend WithEvents butGoBack As System.Windows.Forms.Button
    Friend WithEvents butRefresh As System.Windows.Forms.Button
    Friend WithEvents butAb As System.Windows.Forms.Button
    Friend WithEvents butGSearch As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 前に戻るToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 次に進むToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ページ情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents wb2 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents wb3 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents wb4 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar5 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents wb5 As System.Windows.Forms.WebBrowser
    Friend WithEvents ブラウザToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents インスタンス初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ブックマークToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents を開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブックマークに追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents を削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 設定ファイルを削除するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents 設定を今すぐ保存するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrtChkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbDisposeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents インターネットオプションToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ポップアップブロックを利用するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 以前のバージョンの設定を移行するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaitDisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
