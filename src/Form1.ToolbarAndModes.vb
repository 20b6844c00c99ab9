' Holds the toolbar, menu and tree-view handlers of the main form, where each card has a top text
' in TextBox1, a bottom text in TextBox2 and a node in TreeView1. Most mode handlers set fields
' such as cDispOrderMode, cDispMode and chrColorMode along with the matching menu check marks,
' then call SetBackColor, SetOrder or a display routine, and finish with WriteIni so the mode is
' kept. Navigation turns a list position (dspCount) into a card index (dspCount2) through iOrder,
' and card text comes from strItem1 and strItem2. Colour-marking handlers rewrite the first
' character of a card's strItem1 entry and save with WriteFile. Sound playback depends on
' chrSoundPlayMode being "1".
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one of two messages depending on bLicensed: when licensed, that the card count is over
    ''' 1000; otherwise, that buying a license key allows up to 1000 cards, with a web page for
    ''' buying one.
    ''' </summary>
    Private Sub DspOverMsg()
        If bLicensed = True Then
            MessageBox.Show("カード枚数が1000枚を超えています。")
            Exit Sub
        End If
        MessageBox.Show("ライセンスキーをご購入いただきますと1000枚まで登録できます。" & vbCrLf & "下記URLを参照してライセンスキーをご購入ください。" & vbCrLf & "http://flashcards.example/")
    End Sub
    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        'Enterキーでのサウンド再生防止
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True '文字として処理しない
        End If
    End Sub
    ''' <summary>
    ''' WriteIni runs on every repaint of the splitter, so settings are written as often as the
    ''' splitter redraws.
    ''' </summary>
    Private Sub Splitter1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Splitter1.Paint
        WriteIni()
    End Sub
    Private Sub Splitter2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Splitter2.Paint
        WriteIni()
    End Sub
    ''' <summary>
    ''' Accepts any drag over the tree as a move, whatever the data; the drop handler checks the
    ''' data type before acting.
    ''' </summary>
    Private Sub TreeView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' The drag carries the TreeNode object itself, which TreeView1_DragDrop reads back by its type
    ''' name.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    ''' <summary>
    ''' Moves a dragged node under the node at the drop point only when the two nodes belong to
    ''' different tree views; a drop onto the same tree, or onto empty space, changes nothing.
    ''' </summary>
    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim srcNode As TreeNode
            Dim destPoint As Point
            Dim destNode As TreeNode
            ' Drag coordinates are screen pixels, so they are converted to the tree's client area
            ' before hit-testing.
            destPoint = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            destNode = CType(sender, TreeView).GetNodeAt(destPoint)
            srcNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            If destNode IsNot Nothing AndAlso destNode.TreeView IsNot srcNode.TreeView Then
                ' A clone is added and the source removed afterwards, because a node cannot sit in
                ' two trees at once; the clone carries its child nodes along.
                destNode.Nodes.Add(srcNode.Clone())
                destNode.Expand()
                srcNode.Remove()
            End If
        End If
    End Sub
    #Region "リッチテキスト"
    ''' <summary>
    ''' Prefixes the top text with an asterisk mark. Each click adds a new prefix, so two clicks
    ''' give "*** *** text".
    ''' </summary>
    Private Sub MenuImportance3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Text = "*** " & TextBox1.Text
    End Sub
    Private Sub MenuImportance2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Text = "** " & TextBox1.Text
    End Sub
    Private Sub MenuImportance1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Text = "* " & TextBox1.Text
    End Sub
    Private Sub MenuFontDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFontDialog.Click
        'フォントコントロール
        Dim fontdialog1 As New FontDialog()
        fontdialog1.ShowEffects = False '効果（打ち消し線など）を指定できないようにする
        'ダイアログに現在選択されている文字のフォント情報をセット
        fontdialog1.Font = TextBox1.Font
        ' Only the font name goes into strFontName before WriteIni; the size and style chosen in
        ' the dialog are applied to the controls but are not part of that name.
        If fontdialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Font = fontdialog1.Font
            TextBox2.Font = fontdialog1.Font
            TreeView1.Font = fontdialog1.Font
            TreeView1.Text = fontdialog1.ToString()
            strFontName = fontdialog1.Font.Name
            WriteIni()
        End If
    End Sub
    #End Region
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        'エンターでセレクトが外れる代替処理
        MenuOpen_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Plays the bottom text through SoundPlay when sound mode is "1"; otherwise tells the user how
    ''' to turn the mode on from the File menu.
    ''' </summary>
    Private Sub MenuSoundPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSoundPlay.Click
        #Region "サウンド再生処理"
        If chrSoundPlayMode = "1" Then
            SoundPlay(TextBox2.Text)
        Else
            MessageBox.Show("「ファイル」-「サウンド再生モード」でサウンド再生モードをONにしてください。")
        End If
        #End Region
    End Sub
    #Region "ツールバーボタン"
    ''' <summary>
    ''' The mode is checked here and again inside MenuSoundPlay_Click, so both paths show the same
    ''' message when the mode is off.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        'コールサウンドプレイ
        If chrSoundPlayMode = "1" Then
            MenuSoundPlay_Click(sender, e)
        Else
            MessageBox.Show("「ファイル」-「サウンド再生モード」でサウンド再生モードをONにしてください。")
        End If
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        'カードを挿入
        InsertCardFront()
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        'カードを追加
        AddCardLast()
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        'カードを上へ移動
        CardMoveUp()
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        'カードを下へ移動
        CardMoveDown()
    End Sub
    #End Region
    #Region "環境設定・アンドュー・サーチ"
    ''' <summary>
    ''' Toggles chrSoundPlayMode between "1" and "0" together with the menu check and saves it, then
    ''' calls MovePage with Right and then Left, one step forward followed by one step back.
    ''' </summary>
    Private Sub MenuSoundPlayMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSoundPlayMode.Click
        If chrSoundPlayMode = "1" Then
            chrSoundPlayMode = "0"
            MenuSoundPlayMode.Checked = False
        Else
            chrSoundPlayMode = "1"
            MenuSoundPlayMode.Checked = True
        End If
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub
    ''' <summary>
    ''' Undo is followed by ClearUndo, so only one step can be undone; a second click does nothing
    ''' until the text is edited again.
    ''' </summary>
    Private Sub MenuUpUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpUndo.Click
        If TextBox1.CanUndo = True Then
            TextBox1.Undo()
            TextBox1.ClearUndo()
        End If
    End Sub
    Private Sub MenuDownUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownUndo.Click
        If TextBox2.CanUndo = True Then
            TextBox2.Undo()
            TextBox2.ClearUndo()
        End If
    End Sub
    ''' <summary>
    ''' Search runs on every change to the search box, as well as on Enter and on the search toolbar
    ''' button.
    ''' </summary>
    Private Sub ToolStripTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.TextChanged
        Search()
    End Sub
    ''' <summary>
    ''' Puts the view into list-all settings before searching: in-order display ("1"), nothing
    ''' hidden ("3") and all colours ("4"), with the menu checks matched. SetOrder then runs with
    ''' strSearch already set, and WriteIni saves the modes.
    ''' </summary>
    Private Sub Search()
#Region "モードをTODOに設定サーチ実行"
        strSearch = ToolStripTextBox2.Text '文字を取得後SetOrderを呼び出し
        cDispOrderMode = "1" 'メニューチェック
        MenuReverse.Checked = False
        MenuOrder.Checked = True
        MenuRandom.Checked = False
        cDispMode = "3"
        MenuUpHide.Checked = False
        MenuDownHide.Checked = False
        MenuNotHide.Checked = True
        ' SetBackColor runs after cDispMode changes but before chrColorMode changes, so it sees
        ' the new display mode together with the previous colour mode.
        SetBackColor()
        chrColorMode = "4"
        MenuRedCard.Checked = False
        MenuAllCard.Checked = True
        MenuRedYellow.Checked = False
        SetOrder()
        WriteIni()
#End Region
    End Sub
    ''' <summary>
    ''' Study mode sets random order ("3"), colour mode "1" with the red-and-yellow menu checked,
    ''' and bottom text hidden ("1"). It then recolours, reorders and saves, in that order.
    ''' </summary>
    Private Sub ForStudy()
#Region "暗記モード"
        cDispOrderMode = "3"
        MenuOrder.Checked = False
        MenuReverse.Checked = False
        MenuRandom.Checked = True
        chrColorMode = "1"
        MenuRedYellow.Checked = True
        MenuAllCard.Checked = False
        MenuRedCard.Checked = False
        cDispMode = "1"
        MenuDownHide.Checked = True
        MenuNotHide.Checked = False
        MenuUpHide.Checked = False
        SetBackColor()
        SetOrder()
        WriteIni()
#End Region
    End Sub
    ''' <summary>
    ''' Uses the same order and hide settings as Search, but leaves chrColorMode and strSearch as
    ''' they are, shows the cards through DspAllCard and does not save settings.
    ''' </summary>
    Private Sub ForToDo()
        cDispOrderMode = "1"
        MenuReverse.Checked = False
        MenuOrder.Checked = True
        MenuRandom.Checked = False
        cDispMode = "3"
        MenuUpHide.Checked = False
        MenuDownHide.Checked = False
        MenuNotHide.Checked = True
        SetBackColor()
        DspAllCard()
    End Sub
    ''' <summary>
    ''' Unhides both sides and redraws through DispAllNormal; the order and colour modes are left as
    ''' they are and nothing is saved.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        cDispMode = "3"
        MenuUpHide.Checked = False
        MenuDownHide.Checked = False
        MenuNotHide.Checked = True
        SetBackColor()
        DispAllNormal()
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ForStudy()

    End Sub
    Private Sub ToolStripTextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub
    Private Sub ToolStripTextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click
        ToolStripTextBox2.SelectAll()
    End Sub
    ''' <summary>
    ''' Assigning the search box's Text raises its TextChanged event, which runs Search, unless the
    ''' selected text equals what is already there.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        strSearch = TextBox1.SelectedText
        ToolStripTextBox2.Text = strSearch
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        strSearch = TextBox2.SelectedText
        ToolStripTextBox2.Text = strSearch
    End Sub
    ''' <summary>
    ''' Escape is swallowed as well as Enter. Enter still reaches KeyDown, which runs Search,
    ''' because KeyDown is raised before KeyPress.
    ''' </summary>
    Private Sub ToolStripTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox2.KeyPress
        'Enterキーの入力に対するサウンドプレイ抑止
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True '文字として処理しない
        End If
    End Sub
    Private Sub MenuUpAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpAll.Click
        TextBox1.SelectAll()
    End Sub
    Private Sub MenuDownAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownAll.Click
        TextBox2.SelectAll()
    End Sub
    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        Search()
    End Sub
    ''' <summary>
    ''' Marks the selected card red. The first character of its strItem1 entry is a colour flag ("2"
    ''' red, "1" yellow, "0" none) and the rest is kept, so "0abc" becomes "2abc". A node must be
    ''' selected, and its index is mapped to the card through iOrder.
    ''' </summary>
    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click
        dspCount2 = iOrder(TreeView1.SelectedNode.Index)
        bUsePink = True
        bUseYellow = False
        strItem1(dspCount2) = "2" & Mid(strItem1(dspCount2), 2)

        TreeView1.SelectedNode.BackColor = clrRed
        SetBackColor2()
        WriteFile()
    End Sub
    ''' <summary>
    ''' Same as the red marker but with flag "1" and yellow, for example "2abc" becomes "1abc"; the
    ''' tree node is recoloured and the file is saved.
    ''' </summary>
    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click
        dspCount2 = iOrder(TreeView1.SelectedNode.Index)
        bUsePink = False
        bUseYellow = True
        strItem1(dspCount2) = "1" & Mid(strItem1(dspCount2), 2)

        TreeView1.SelectedNode.BackColor = clrYellow
        SetBackColor2()
        WriteFile()
    End Sub
    ''' <summary>
    ''' Clears the mark with flag "0" and a white node, for example "1abc" becomes "0abc", then
    ''' saves the file.
    ''' </summary>
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click
        dspCount2 = iOrder(TreeView1.SelectedNode.Index)
        bUsePink = False
        bUseYellow = False
        strItem1(dspCount2) = "0" & Mid(strItem1(dspCount2), 2)

        TreeView1.SelectedNode.BackColor = Color.White
        SetBackColor2()
        WriteFile()
    End Sub
    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        NextCard()
    End Sub
    ''' <summary>
    ''' Works in two steps. While either text box is black (hidden), a press only reveals it: the
    ''' top colour is restored from the pink and yellow flags, and a black bottom becomes LightCyan.
    ''' Once both are visible, a press moves to the next position and loads that card, wrapping from
    ''' iDspMax back to 0. For example, iDspMax = 4 and dspCount = 4 give position 0.
    ''' </summary>
    Private Sub NextCard()
        If TextBox1.BackColor <> Color.Black And TextBox2.BackColor <> Color.Black Then
            If dspCount = iDspMax Then
                dspCount = 0
            Else
                dspCount = dspCount + 1
            End If
            ' dspCount indexes TreeView1.Nodes directly, while iOrder gives the card index used
            ' for strItem1 and strItem2, so the tree has to list cards in display order.
            dspCount2 = iOrder(dspCount)
            bUpQuestion = True
            DispItem1b(dspCount2)
            TextBox2.Text = strItem2(dspCount2)
            TreeView1.SelectedNode = TreeView1.Nodes(dspCount)
        Else
            ' The top colour is reset here even when only the bottom text was hidden.
            If bUsePink = True Then
                TextBox1.BackColor = clrRed
            ElseIf bUseYellow = True Then
                TextBox1.BackColor = clrYellow
            Else
                TextBox1.BackColor = Color.LemonChiffon
            End If
            If TextBox2.BackColor = Color.Black Then
                TextBox2.BackColor = Color.LightCyan
            End If
        End If
        SetStatusBar()
        ' The bottom text is played whenever it is visible after the step, including right after a
        ' reveal.
        If TextBox2.BackColor <> Color.Black Then
            SoundPlay(TextBox2.Text)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors NextCard going backward: from position 0 it wraps to iDspMax, so iDspMax = 4 gives
    ''' position 4, and a hidden side is revealed first in the same way.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If TextBox1.BackColor <> Color.Black And TextBox2.BackColor <> Color.Black Then
            If dspCount = 0 Then
                dspCount = iDspMax
            Else
                dspCount = dspCount - 1
            End If
            dspCount2 = iOrder(dspCount)
            bUpQuestion = True
            DispItem1b(dspCount2)
            TextBox2.Text = strItem2(dspCount2)
            TreeView1.SelectedNode = TreeView1.Nodes(dspCount)
        Else
            If bUsePink = True Then
                TextBox1.BackColor = clrRed
            ElseIf bUseYellow = True Then
                TextBox1.BackColor = clrYellow
            Else
                TextBox1.BackColor = Color.LemonChiffon
            End If
            If TextBox2.BackColor = Color.Black Then
                TextBox2.BackColor = Color.LightCyan
            End If
        End If
        SetStatusBar()
        If TextBox2.BackColor <> Color.Black Then
            SoundPlay(TextBox2.Text)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Disposes the form's components container only when called with disposing set, and the
    ''' Finally block makes sure the base form is disposed even if that call throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
