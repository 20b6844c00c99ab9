Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuCardNewFront2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAddLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCardDel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCardMoveTop2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveUp2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveDown2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveLast2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuUpCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUpPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUpCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUpUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuUpAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuUpLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuDownCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDownPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDownCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDownUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDownAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDownLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCardNewFront = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardNewLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSoundPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSoundPlayMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCardDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCardMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCardMoveLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFontDialog = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字サイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSize20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStudy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuToDoMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuRedCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRedYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAllCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuNotHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDownHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUpHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRandom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuVerInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuStrip3
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(121, 288)
        Me.TreeView1.TabIndex = 1
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCardNewFront2, Me.MenuAddLast, Me.ToolStripSeparator12, Me.MenuCardDel2, Me.ToolStripSeparator13, Me.MenuCardMoveTop2, Me.MenuCardMoveUp2, Me.MenuCardMoveDown2, Me.MenuCardMoveLast2})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(238, 170)
        '
        'MenuCardNewFront2
        '
        Me.MenuCardNewFront2.Name = "MenuCardNewFront2"
        Me.MenuCardNewFront2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuCardNewFront2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardNewFront2.Text = "この前にカードを新規作成"
        '
        'MenuAddLast
        '
        Me.MenuAddLast.Name = "MenuAddLast"
        Me.MenuAddLast.Size = New System.Drawing.Size(237, 22)
        Me.MenuAddLast.Text = "最後にカードを新規作成"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(234, 6)
        '
        'MenuCardDel2
        '
        Me.MenuCardDel2.Name = "MenuCardDel2"
        Me.MenuCardDel2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardDel2.Text = "このカードを削除"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(234, 6)
        '
        'MenuCardMoveTop2
        '
        Me.MenuCardMoveTop2.Name = "MenuCardMoveTop2"
        Me.MenuCardMoveTop2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardMoveTop2.Text = "このカードを先頭に移動"
        '
        'MenuCardMoveUp2
        '
        Me.MenuCardMoveUp2.Name = "MenuCardMoveUp2"
        Me.MenuCardMoveUp2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MenuCardMoveUp2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardMoveUp2.Text = "このカードを1つ上に移動"
        '
        'MenuCardMoveDown2
        '
        Me.MenuCardMoveDown2.Name = "MenuCardMoveDown2"
        Me.MenuCardMoveDown2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.MenuCardMoveDown2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardMoveDown2.Text = "このカードを1つ下に移動"
        '
        'MenuCardMoveLast2
        '
        Me.MenuCardMoveLast2.Name = "MenuCardMoveLast2"
        Me.MenuCardMoveLast2.Size = New System.Drawing.Size(237, 22)
        Me.MenuCardMoveLast2.Text = "このカードを最後に移動"
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(121, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 288)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Location = New System.Drawing.Point(126, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(358, 119)
        Me.TextBox1.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuUpCopy, Me.MenuUpPaste, Me.MenuUpCut, Me.MenuUpUndo, Me.ToolStripSeparator18, Me.MenuUpAll, Me.ToolStripSeparator21, Me.ToolStripMenuItem1, Me.ToolStripSeparator15, Me.MenuUpLaunch})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(221, 176)
        '
        'MenuUpCopy
        '
        Me.MenuUpCopy.Name = "MenuUpCopy"
        Me.MenuUpCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuUpCopy.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpCopy.Text = "コピー"
        '
        'MenuUpPaste
        '
        Me.MenuUpPaste.Name = "MenuUpPaste"
        Me.MenuUpPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuUpPaste.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpPaste.Text = "貼り付け"
        '
        'MenuUpCut
        '
        Me.MenuUpCut.Name = "MenuUpCut"
        Me.MenuUpCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MenuUpCut.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpCut.Text = "切り取り"
        '
        'MenuUpUndo
        '
        Me.MenuUpUndo.Name = "MenuUpUndo"
        Me.MenuUpUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.MenuUpUndo.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpUndo.Text = "元に戻す"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(217, 6)
        '
        'MenuUpAll
        '
        Me.MenuUpAll.Name = "MenuUpAll"
        Me.MenuUpAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MenuUpAll.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpAll.Text = "すべて選択"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(217, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem1.Text = "選択単語で検索"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(217, 6)
        '
        'MenuUpLaunch
        '
        Me.MenuUpLaunch.Name = "MenuUpLaunch"
        Me.MenuUpLaunch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.MenuUpLaunch.Size = New System.Drawing.Size(220, 22)
        Me.MenuUpLaunch.Text = "ファイル名・URLで起動"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(126, 119)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(358, 5)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(126, 124)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(358, 164)
        Me.TextBox2.TabIndex = 7
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDownCopy, Me.MenuDownPaste, Me.MenuDownCut, Me.MenuDownUndo, Me.ToolStripSeparator20, Me.MenuDownAll, Me.ToolStripSeparator7, Me.ToolStripMenuItem2, Me.ToolStripSeparator19, Me.MenuDownLaunch})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(221, 176)
        '
        'MenuDownCopy
        '
        Me.MenuDownCopy.Name = "MenuDownCopy"
        Me.MenuDownCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuDownCopy.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownCopy.Text = "コピー"
        '
        'MenuDownPaste
        '
        Me.MenuDownPaste.Name = "MenuDownPaste"
        Me.MenuDownPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuDownPaste.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownPaste.Text = "貼り付け"
        '
        'MenuDownCut
        '
        Me.MenuDownCut.Name = "MenuDownCut"
        Me.MenuDownCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MenuDownCut.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownCut.Text = "切り取り"
        '
        'MenuDownUndo
        '
        Me.MenuDownUndo.Name = "MenuDownUndo"
        Me.MenuDownUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.MenuDownUndo.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownUndo.Text = "元に戻す"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(217, 6)
        '
        'MenuDownAll
        '
        Me.MenuDownAll.Name = "MenuDownAll"
        Me.MenuDownAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MenuDownAll.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownAll.Text = "すべて選択"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(217, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem2.Text = "選択単語で検索"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(217, 6)
        '
        'MenuDownLaunch
        '
        Me.MenuDownLaunch.Name = "MenuDownLaunch"
        Me.MenuDownLaunch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.MenuDownLaunch.Size = New System.Drawing.Size(220, 22)
        Me.MenuDownLaunch.Text = "ファイル名・URLで起動"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.表示ToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(484, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpen, Me.MenuNewFile, Me.ToolStripSeparator5, Me.MenuCardNewFront, Me.MenuCardNewLast, Me.ToolStripSeparator9, Me.MenuSoundPlay, Me.MenuSoundPlayMode, Me.ToolStripSeparator6, Me.MenuFileLaunch, Me.ToolStripSeparator10, Me.MenuCardDel, Me.ToolStripSeparator11, Me.MenuCardMoveTop, Me.MenuCardMoveUp, Me.MenuCardMoveDown, Me.MenuCardMoveLast, Me.ToolStripSeparator8, Me.MenuExit})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'MenuOpen
        '
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpen.Size = New System.Drawing.Size(243, 22)
        Me.MenuOpen.Text = "開く...(&O)"
        '
        'MenuNewFile
        '
        Me.MenuNewFile.Name = "MenuNewFile"
        Me.MenuNewFile.Size = New System.Drawing.Size(243, 22)
        Me.MenuNewFile.Text = "新規作成(&N)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(240, 6)
        '
        'MenuCardNewFront
        '
        Me.MenuCardNewFront.Name = "MenuCardNewFront"
        Me.MenuCardNewFront.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.MenuCardNewFront.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardNewFront.Text = "この前にカードを新規作成(&I)"
        '
        'MenuCardNewLast
        '
        Me.MenuCardNewLast.Name = "MenuCardNewLast"
        Me.MenuCardNewLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.MenuCardNewLast.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardNewLast.Text = "最後にカードを新規作成(&L)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(240, 6)
        '
        'MenuSoundPlay
        '
        Me.MenuSoundPlay.Name = "MenuSoundPlay"
        Me.MenuSoundPlay.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuSoundPlay.Size = New System.Drawing.Size(243, 22)
        Me.MenuSoundPlay.Text = "サウンド再生"
        '
        'MenuSoundPlayMode
        '
        Me.MenuSoundPlayMode.Name = "MenuSoundPlayMode"
        Me.MenuSoundPlayMode.Size = New System.Drawing.Size(243, 22)
        Me.MenuSoundPlayMode.Text = "サウンド再生モード"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(240, 6)
        '
        'MenuFileLaunch
        '
        Me.MenuFileLaunch.Name = "MenuFileLaunch"
        Me.MenuFileLaunch.Size = New System.Drawing.Size(243, 22)
        Me.MenuFileLaunch.Text = "ファイル名・URLで起動(&F)"
        Me.MenuFileLaunch.ToolTipText = "下段の最終行に記入されたファイル名・URLで起動します。"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(240, 6)
        '
        'MenuCardDel
        '
        Me.MenuCardDel.Name = "MenuCardDel"
        Me.MenuCardDel.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardDel.Text = "このカードを削除(&K)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(240, 6)
        '
        'MenuCardMoveTop
        '
        Me.MenuCardMoveTop.Name = "MenuCardMoveTop"
        Me.MenuCardMoveTop.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardMoveTop.Text = "このカードを先頭に移動(&T)"
        '
        'MenuCardMoveUp
        '
        Me.MenuCardMoveUp.Name = "MenuCardMoveUp"
        Me.MenuCardMoveUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MenuCardMoveUp.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardMoveUp.Text = "このカードを1つ上に移動(&U)"
        '
        'MenuCardMoveDown
        '
        Me.MenuCardMoveDown.Name = "MenuCardMoveDown"
        Me.MenuCardMoveDown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.MenuCardMoveDown.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardMoveDown.Text = "このカードを1つ下に移動(&D)"
        '
        'MenuCardMoveLast
        '
        Me.MenuCardMoveLast.Name = "MenuCardMoveLast"
        Me.MenuCardMoveLast.Size = New System.Drawing.Size(243, 22)
        Me.MenuCardMoveLast.Text = "このカードを最後に移動(&G)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(240, 6)
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(243, 22)
        Me.MenuExit.Text = "終了(&X)"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFontDialog, Me.文字サイズToolStripMenuItem, Me.ToolStripSeparator1, Me.MenuStudy, Me.MenuToDoMemo, Me.ToolStripSeparator2, Me.MenuRedCard, Me.MenuRedYellow, Me.MenuAllCard, Me.ToolStripSeparator4, Me.MenuNotHide, Me.MenuDownHide, Me.MenuUpHide, Me.ToolStripSeparator3, Me.MenuOrder, Me.MenuReverse, Me.MenuRandom})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.表示ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.表示ToolStripMenuItem.Text = "表示(&V)"
        '
        'MenuFontDialog
        '
        Me.MenuFontDialog.Name = "MenuFontDialog"
        Me.MenuFontDialog.Size = New System.Drawing.Size(241, 22)
        Me.MenuFontDialog.Text = "フォント(&F)..."
        '
        '文字サイズToolStripMenuItem
        '
        Me.文字サイズToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSize6, Me.MenuSize8, Me.MenuSize9, Me.MenuSize10, Me.MenuSize11, Me.MenuSize12, Me.MenuSize13, Me.MenuSize14, Me.MenuSize16, Me.MenuSize18, Me.MenuSize20})
        Me.文字サイズToolStripMenuItem.Name = "文字サイズToolStripMenuItem"
        Me.文字サイズToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.文字サイズToolStripMenuItem.Text = "文字サイズ(&Z)"
        '
        'MenuSize6
        '
        Me.MenuSize6.Name = "MenuSize6"
        Me.MenuSize6.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize6.Text = "6(&6)"
        '
        'MenuSize8
        '
        Me.MenuSize8.Name = "MenuSize8"
        Me.MenuSize8.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize8.Text = "8(&8)"
        '
        'MenuSize9
        '
        Me.MenuSize9.Name = "MenuSize9"
        Me.MenuSize9.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize9.Text = "9(&9)"
        '
        'MenuSize10
        '
        Me.MenuSize10.Name = "MenuSize10"
        Me.MenuSize10.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize10.Text = "10(&0)"
        '
        'MenuSize11
        '
        Me.MenuSize11.Name = "MenuSize11"
        Me.MenuSize11.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize11.Text = "11(&1)"
        '
        'MenuSize12
        '
        Me.MenuSize12.Name = "MenuSize12"
        Me.MenuSize12.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize12.Text = "12(&2)"
        '
        'MenuSize13
        '
        Me.MenuSize13.Name = "MenuSize13"
        Me.MenuSize13.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize13.Text = "13(&3)"
        '
        'MenuSize14
        '
        Me.MenuSize14.Name = "MenuSize14"
        Me.MenuSize14.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize14.Text = "14(&4)"
        '
        'MenuSize16
        '
        Me.MenuSize16.Name = "MenuSize16"
        Me.MenuSize16.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize16.Text = "16(&A)"
        '
        'MenuSize18
        '
        Me.MenuSize18.Name = "MenuSize18"
        Me.MenuSize18.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize18.Text = "18(&B)"
        '
        'MenuSize20
        '
        Me.MenuSize20.Name = "MenuSize20"
        Me.MenuSize20.Size = New System.Drawing.Size(102, 22)
        Me.MenuSize20.Text = "20(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'MenuStudy
        '
        Me.MenuStudy.Name = "MenuStudy"
        Me.MenuStudy.Size = New System.Drawing.Size(241, 22)
        Me.MenuStudy.Text = "学習向け表示(&S)"
        Me.MenuStudy.ToolTipText = "「レッドカードとイエローカードを表示する」「下を隠す」「表示順：ランダム」に変更します。"
        '
        'MenuToDoMemo
        '
        Me.MenuToDoMemo.Name = "MenuToDoMemo"
        Me.MenuToDoMemo.Size = New System.Drawing.Size(241, 22)
        Me.MenuToDoMemo.Text = "ToDoリスト、メモ帳向け表示(&T)"
        Me.MenuToDoMemo.ToolTipText = "「全カードを表示」「上下を表示」「表示順：正順」に変更します。"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'MenuRedCard
        '
        Me.MenuRedCard.Name = "MenuRedCard"
        Me.MenuRedCard.Size = New System.Drawing.Size(241, 22)
        Me.MenuRedCard.Text = "レッドカードのみ表示(&R)"
        '
        'MenuRedYellow
        '
        Me.MenuRedYellow.Name = "MenuRedYellow"
        Me.MenuRedYellow.Size = New System.Drawing.Size(241, 22)
        Me.MenuRedYellow.Text = "レッドカードとイエローカードを表示(&Y)"
        '
        'MenuAllCard
        '
        Me.MenuAllCard.Name = "MenuAllCard"
        Me.MenuAllCard.Size = New System.Drawing.Size(241, 22)
        Me.MenuAllCard.Text = "全カードを表示(&A)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(238, 6)
        '
        'MenuNotHide
        '
        Me.MenuNotHide.Name = "MenuNotHide"
        Me.MenuNotHide.Size = New System.Drawing.Size(241, 22)
        Me.MenuNotHide.Text = "上下を表示(&W)"
        '
        'MenuDownHide
        '
        Me.MenuDownHide.Name = "MenuDownHide"
        Me.MenuDownHide.Size = New System.Drawing.Size(241, 22)
        Me.MenuDownHide.Text = "下を隠す(&D)"
        '
        'MenuUpHide
        '
        Me.MenuUpHide.Name = "MenuUpHide"
        Me.MenuUpHide.Size = New System.Drawing.Size(241, 22)
        Me.MenuUpHide.Text = "上を隠す(&U)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(238, 6)
        '
        'MenuOrder
        '
        Me.MenuOrder.Name = "MenuOrder"
        Me.MenuOrder.Size = New System.Drawing.Size(241, 22)
        Me.MenuOrder.Text = "表示順：正順(&O)"
        '
        'MenuReverse
        '
        Me.MenuReverse.Name = "MenuReverse"
        Me.MenuReverse.Size = New System.Drawing.Size(241, 22)
        Me.MenuReverse.Text = "表示順：逆順(&V)"
        '
        'MenuRandom
        '
        Me.MenuRandom.Name = "MenuRandom"
        Me.MenuRandom.Size = New System.Drawing.Size(241, 22)
        Me.MenuRandom.Text = "表示順：ランダム(&N)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuVerInfo})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'MenuVerInfo
        '
        Me.MenuVerInfo.Name = "MenuVerInfo"
        Me.MenuVerInfo.Size = New System.Drawing.Size(167, 22)
        Me.MenuVerInfo.Text = "バージョン情報...(&A)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "txtファイル|*.txt"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "txtファイル|*.txt"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(484, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "CSVファイル|*.csv"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.Filter = "CSVファイル|*.csv"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.toolStripSeparator, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator16, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator17, Me.ToolStripButton1, Me.ToolStripSeparator14, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator23, Me.ToolStripTextBox2, Me.ToolStripButton15, Me.ToolStripSeparator24, Me.ToolStripButton9, Me.ToolStripButton16, Me.ToolStripSeparator25, Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripButton19})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(481, 27)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton6.Text = "開く"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton2.Text = "この前にカードを新規作成"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton3.Text = "最後にカードを新規作成"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton4.Text = "このカードを1つ上に移動"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.MediumVioletRed
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton5.Text = "このカードを1つ下に移動"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Purple
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton1.Text = "サウンド再生"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(38, 24)
        Me.ToolStripButton7.Text = "ToDo"
        Me.ToolStripButton7.ToolTipText = "表示を「全カードを表示」「上下を表示」「表示順：正順」に変更します。"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(35, 24)
        Me.ToolStripButton8.Text = "学習"
        Me.ToolStripButton8.ToolTipText = "表示を「レッドカードとイエローカードを表示」「下を隠す」「表示順：ランダム」に変更します。"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(150, 27)
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(35, 24)
        Me.ToolStripButton15.Text = "検索"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton9.Text = "◀"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton16.Text = "▶"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton17.Text = "＊"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton18.Text = "⁑"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton19.Text = "⁂"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Splitter1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Splitter2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TreeView1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(484, 288)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(484, 361)
        Me.ToolStripContainer1.TabIndex = MaxCard_Trial
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = My.MySettings.Default.MyClientSize
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("ClientSize", My.MySettings.Default, "MyClientSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "モバ単2 for Windows"
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
