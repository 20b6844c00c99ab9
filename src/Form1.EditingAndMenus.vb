' Manages a card list held in the parallel arrays strItem1 and strItem2, where each strItem1 entry
' starts with a one-character colour mark, a tab and the upper text, and strItem2 holds the lower
' text. iOrder maps a TreeView node index (display position, kept in dspCount) to an array index.
' Handlers here select and play cards, cycle colour marks, edit text, and insert, delete or move
' cards. Almost every change rewrites the whole file through WriteFile. Structural edits rebuild
' the view with SetOrder and then reselect a node, and they run only in normal order with all
' cards shown; otherwise the user is offered DispAllNormal.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '背景色設定（テキストボックス２用、インスタント）
    Private Sub SetBackColor2()
        ' bUpQuestion picks which box takes the mark colour. Pink is tested first, so it wins when
        ' both flags are set, and LemonChiffon is the unmarked colour.
        If bUpQuestion = True Then
            If bUsePink = True Then
                TextBox1.BackColor = clrRed
            ElseIf bUseYellow = True Then
                TextBox1.BackColor = clrYellow
            Else
                TextBox1.BackColor = Color.LemonChiffon
            End If
        Else
            If bUsePink = True Then
                TextBox2.BackColor = clrRed
            ElseIf bUseYellow = True Then
                TextBox2.BackColor = clrYellow
            Else
                TextBox2.BackColor = Color.LemonChiffon
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes iMax+1 lines, one per array slot in array order rather than display order, as mark,
    ''' tab, upper text, tab, lower text, because strItem1 already holds the mark and its tab.
    ''' </summary>
    Private Sub WriteFile()
        Dim i As Integer
        Dim strDataTemp As String
        Try
            ' Rewrites the whole file as UTF-16 on every call; a write error is shown to the user.
            Using sw As New StreamWriter(FileName, False, Encoding.Unicode)
                For i = 0 To iMax
                    strDataTemp = strItem1(i) & vbTab & strItem2(i)
                    ' CRLF is replaced before a lone LF so that a Windows line break becomes one
                    ' "<br>" and not a stray CR followed by "<br>"; this keeps each card on
                    ' exactly one file line.
                    strDataTemp = strDataTemp.Replace(vbCrLf, "<br>").Replace(vbLf, "<br>")

                    sw.WriteLine(strDataTemp)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SetStatusBar()
        ' Shows 1-based values: current display position, last displayed index plus one, and total
        ' cards. For example dspCount=4, iDspMax=9, iMax=19 gives "5 / 10 / 20", followed by the
        ' order name and the file name.
        ToolStripStatusLabel1.Text = "   " & (dspCount + 1) & " / " & (iDspMax + 1) & " / " & (iMax + 1) & " " & strDispOrder & " [" & FileName2 & "]"
    End Sub

    ''' <summary>
    ''' Shows the card under the selected node: the node index is the display position, and iOrder
    ''' turns it into the array index used for both arrays.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim strTemp As String
        Dim ItemNo As Integer

        ' While bClrListView is set, selection changes are ignored.
        If bClrListView = True Then
        Else
            bUsePink = False
            bUseYellow = False

            dspCount = e.Node.Index

            ItemNo = iOrder(dspCount)
            ' The first character of strItem1 is the mark: "1" sets the yellow flag, "2" sets the
            ' pink flag, and any other value sets neither. Mid(...,3) skips the mark and its tab
            ' in every case.
            strTemp = Microsoft.VisualBasic.Left(strItem1(ItemNo), 1)
            Select Case strTemp
                Case "1"
                    TextBox1.Text = Microsoft.VisualBasic.Mid(strItem1(ItemNo), 3)
                    bUseYellow = True
                Case "2"
                    TextBox1.Text = Microsoft.VisualBasic.Mid(strItem1(ItemNo), 3)

                    bUsePink = True

                Case Else
                    TextBox1.Text = Microsoft.VisualBasic.Mid(strItem1(ItemNo), 3)

            End Select

            ' SetBackColor runs after the flags are set, because it reads them to colour the
            ' boxes.
            SetBackColor()

            TextBox2.Text = strItem2(ItemNo)

            ' Sound is started only when TextBox2 is not Black, a colour that SetBackColor may
            ' have just set.
            If TextBox2.BackColor <> System.Drawing.Color.Black Then
                SoundPlay(TextBox2.Text)
            End If
            ' The status bar is refreshed last, so it shows the new dspCount.
            SetStatusBar()

        End If

    End Sub

    'GotFocus
    Private Sub TreeView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.GotFocus

        'ピンク色の場合
        If bUsePink = True Then

            ' Re-applies the mark colour to the selected node, replacing the edit colour that the
            ' text boxes' GotFocus handlers gave it.
            TreeView1.SelectedNode.BackColor = clrRed


        ElseIf bUseYellow = True Then
            TreeView1.SelectedNode.BackColor = clrYellow
        Else
            'それ以外の場合
            TreeView1.SelectedNode.BackColor = Color.White
        End If

        ' bFileLaunch is set by FileLaunch and SoundPlay after they start something, so the first
        ' focus return afterwards skips SetBackColor. The flag is then cleared, so only one focus
        ' event is skipped.
        If bFileLaunch = False Then
            SetBackColor()
        End If
        bFileLaunch = False

    End Sub

    'キーが押されたイベント（カード切り替えイベント：TreeView1クラス）
    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        ' Right and Left change the selected card's mark and save at once; Return and Space
        ' advance; Up and Down wrap at the ends of the displayed list.
        Dim strTmp As String

        '質問表示
        bUpQuestion = True

        ' Any playing sound is stopped before the key is handled.
        mciSendString("close all", "", 0, 0)

        Select Case e.KeyCode

            Case Keys.Right

                ' dspCount2 is the array index of the selected card, so the mark change hits the
                ' right slot in any display order.
                dspCount2 = iOrder(TreeView1.SelectedNode.Index)

                '---------------
                'ValUp の中身
                '---------------
                strTmp = Microsoft.VisualBasic.Left(strItem1(dspCount2), 1)

                ' Both flags are cleared first, so exactly one colour state results from the cases
                ' below.
                bUsePink = False
                bUseYellow = False

                ' Right cycles the mark 0 → 2 → 1 → 0: unmarked becomes pink, pink becomes yellow,
                ' and yellow becomes unmarked. Any character other than "1" or "2" counts as
                ' unmarked, and Mid(...,2) keeps the tab and the text.
                Select Case strTmp

                    Case "1"

                        strItem1(dspCount2) = "0" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)

                        TreeView1.SelectedNode.BackColor = Color.White

                    Case "2"

                        strItem1(dspCount2) = "1" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)

                        TreeView1.SelectedNode.BackColor = clrYellow

                        bUseYellow = True


                    Case Else

                        strItem1(dspCount2) = "2" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)

                        TreeView1.SelectedNode.BackColor = clrRed

                        bUsePink = True


                End Select

                ' Because bUpQuestion was set above, SetBackColor2 colours TextBox1 here.
                SetBackColor2()

                WriteFile()

            Case Keys.Left

                ' Left runs the cycle the other way, 0 → 1 → 2 → 0, using the same array-index
                ' lookup.
                dspCount2 = iOrder(TreeView1.SelectedNode.Index)

                '----------------
                'Val Down の中身
                '----------------
                strTmp = Microsoft.VisualBasic.Left(strItem1(dspCount2), 1)

                bUsePink = False
                bUseYellow = False

                Select Case strTmp

                    Case "1"

                        strItem1(dspCount2) = "2" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)

                        TreeView1.SelectedNode.BackColor = clrRed

                        bUsePink = True

                    Case "2"

                        strItem1(dspCount2) = "0" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)

                        TreeView1.SelectedNode.BackColor = Color.White


                    Case Else

                        strItem1(dspCount2) = "1" & Microsoft.VisualBasic.Mid(strItem1(dspCount2), 2)
                        TreeView1.SelectedNode.BackColor = clrYellow

                        bUseYellow = True

                End Select


                SetBackColor2()

                WriteFile()

            Case Keys.Return, Keys.Space

                NextCard()

            Case Keys.Down
                ' Only at the last displayed card: selection jumps to node 0, and e.Handled stops
                ' the TreeView's own Down move. At other positions the TreeView moves normally and
                ' AfterSelect updates dspCount.
                If dspCount = iDspMax Then
                    dspCount = 0
                    TreeView1.SelectedNode = TreeView1.Nodes(dspCount)
                    e.Handled = True
                End If

            Case Keys.Up
                ' The mirror case: Up on node 0 wraps to iDspMax.
                If dspCount = 0 Then
                    dspCount = iDspMax
                    TreeView1.SelectedNode = TreeView1.Nodes(dspCount)
                    e.Handled = True
                End If

            ' These keys fall through so the TreeView handles them itself.
            Case Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home

            Case Else
                Exit Sub

        End Select


    End Sub

    'ファイルを開く
    Private Sub FileLaunch(ByVal strTemp As String)
        ' Opens the last line of strTemp as a file or URL. The loop walks back from the end to the
        ' last CRLF. For example, "ab"+CRLF+"c.wav" has length 9; the CR sits at position 3, so ii
        ' becomes 5 and Mid gives "c.wav".
        Dim ii As Integer
        Dim ip As Process

        ii = Len(strTemp)
        Do Until ii = 0
            If StrComp(Mid(strTemp, ii, 2), vbCrLf) = 0 Then
                ii = ii + 2
                Exit Do
            End If
            ii = ii - 1
        Loop
        ' With no CRLF the loop ends at 0 and the whole string is used.
        If ii = 0 Then
            ii = 1
        End If
        strTemp = Mid(strTemp, ii)

        ' Text starting with "\" or "http" is used as is; anything else is treated as relative to
        ' FilePath.
        If StrComp("\", Mid(strTemp, 1, 1)) = 0 OrElse StrComp("http", Mid(strTemp, 1, 4)) = 0 Then

        Else
            strTemp = FilePath & strTemp
        End If

        ' Non-http targets must exist as files; a failed start is silently ignored and leaves
        ' bFileLaunch unchanged.
        If File.Exists(strTemp) Or StrComp("http", Mid(strTemp, 1, 4)) = 0 Then

            ip = New Process()

            Try

                ip.StartInfo.FileName = strTemp
                ip.Start()
                bFileLaunch = True

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SoundPlay(ByVal strTemp As String)
        Dim ii As Integer

        ' Returns at once unless chrSoundPlayMode is "1".
        If chrSoundPlayMode = "1" Then
        Else
            Exit Sub
        End If

        ' Takes the last line in the same way as FileLaunch.
        ii = Len(strTemp)
        Do Until ii = 0
            If StrComp(Mid(strTemp, ii, 2), vbCrLf) = 0 Then
                ii = ii + 2
                Exit Do
            End If
            ii = ii - 1
        Loop
        If ii = 0 Then
            ii = 1
        End If
        strTemp = Mid(strTemp, ii)

        strTemp = strTemp.Trim(" ")
        strTemp = strTemp.Trim("　")

        If StrComp("\", Mid(strTemp, 1, 1)) = 0 OrElse StrComp("http", Mid(strTemp, 1, 4)) = 0 Then

        Else
            strTemp = FilePath & strTemp
        End If

        If File.Exists(strTemp) Or StrComp("http", Mid(strTemp, 1, 4)) = 0 Then

            Try
                ' Closes every open MCI device before the new play command. The path is wrapped in
                ' double quotes so paths with spaces stay one argument.
                mciSendString("close all", "", 0, 0)

                mciSendString("play " & Chr(34) & strTemp & Chr(34), "", 0, 0)
                bFileLaunch = True

            Catch ex As Exception
            End Try
        End If
    End Sub

    '表示1（まだ非表示）
    Private Sub MenuNotHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNotHide.Click

        ' The three display-mode items act as radio items: each sets cDispMode ("3", "1" or "2"),
        ' checks only itself, recolours through SetBackColor and saves the setting with WriteIni.
        cDispMode = "3"
        MenuDownHide.Checked = False
        MenuUpHide.Checked = False
        MenuNotHide.Checked = True
        SetBackColor()
        WriteIni()

    End Sub

    '表示2（非表示）
    Private Sub MenuDownHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownHide.Click

        cDispMode = "1"
        MenuUpHide.Checked = False

        MenuDownHide.Checked = True
        MenuNotHide.Checked = False
        SetBackColor()
        WriteIni()

    End Sub

    '表示3（表示）
    Private Sub MenuUpHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpHide.Click

        cDispMode = "2"
        MenuUpHide.Checked = True

        MenuDownHide.Checked = False
        MenuNotHide.Checked = False
        SetBackColor()
        WriteIni()

    End Sub

    '表示モード
    Private Sub MenuStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStudy.Click
        ForStudy()
    End Sub

    'ｔｏ　Ｄｏ　Ｍｅｍｏ
    Private Sub MenuToDoMemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuToDoMemo.Click
        ForToDo()
    End Sub

    'カード表示変更
    Private Sub DspAllCard()
        ' chrColorMode "0" shows every card; SetOrder rebuilds the displayed order from it before
        ' the setting is saved. MovePage is then called with Right and then Left against the
        ' rebuilt order.
        chrColorMode = "0"
        MenuRedCard.Checked = False
        MenuAllCard.Checked = True
        MenuRedYellow.Checked = False
        SetOrder()
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub
    Private Sub MenuRedCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRedCard.Click
        DspRedCard()
    End Sub
    Private Sub DspRedCard()
        ' chrColorMode "2" is the pink-only filter; it uses the same rebuild, save and MovePage
        ' sequence as DspAllCard.
        chrColorMode = "2"
        MenuAllCard.Checked = False
        MenuRedYellow.Checked = False
        MenuRedCard.Checked = True
        SetOrder()
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub
    Private Sub MenuAllCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAllCard.Click
        DspAllCard()
    End Sub
    Private Sub MenuRedYellow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRedYellow.Click
        DspAllRedYellowCard()
    End Sub
    Private Sub DspAllRedYellowCard()
        ' chrColorMode "1" is the filter matched to the red-and-yellow menu item.
        chrColorMode = "1"
        MenuRedCard.Checked = False
        MenuAllCard.Checked = False
        MenuRedYellow.Checked = True
        SetOrder()
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub

    '編集
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus

        'ピンク色の場合
        If bUsePink = True Then

            ' On entering edit, the box and node take the second colour of the mark (clrRed2,
            ' clrYellow2 or NavajoWhite), and TextBox2 turns PaleTurquoise. TreeView1_GotFocus
            ' restores the node colour.
            TextBox1.BackColor = clrRed2
            TreeView1.SelectedNode.BackColor = clrRed2

        ElseIf bUseYellow = True Then

            TextBox1.BackColor = clrYellow2
            TreeView1.SelectedNode.BackColor = clrYellow2
        Else
            'それ以外の場合
            TextBox1.BackColor = Color.NavajoWhite
            TreeView1.SelectedNode.BackColor = Color.NavajoWhite
        End If

        TextBox2.BackColor = Color.PaleTurquoise

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        Dim chrTmp As Char

        ' Returns with no file chosen, so text set before a file is loaded is not stored or
        ' written.
        If FileName = "" Then
            Exit Sub
        End If

        ' Assigning a String to a Char keeps only its first character, so chrTmp is the card's
        ' existing mark.
        chrTmp = strItem1(iOrder(dspCount))

        ' Tabs are replaced because tabs separate the fields in the saved line and would shift
        ' them on reload.
        TextBox1.Text = TextBox1.Text.Replace(vbTab, " ")

        ' Rebuilds the entry as mark, tab and new text, which keeps the format AfterSelect expects
        ' with Mid(...,3).
        strItem1(iOrder(dspCount)) = chrTmp & vbTab & TextBox1.Text

        ' Uses dspCount directly as the node index, since nodes follow display order. CRLF pairs
        ' become a null character, so the node label carries no line break.
        TreeView1.Nodes.Item(dspCount).Text = TextBox1.Text.Replace(vbCrLf, vbNullChar)

        WriteFile()

    End Sub

    Private Sub MenuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub

    Private Sub MenuOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOrder.Click
        ' The three order items share one pattern: set cDispOrderMode ("1" normal, "2" reverse,
        ' "3" random), rebuild with SetOrder, tick only this item, save with WriteIni, then call
        ' MovePage Right and Left.
        cDispOrderMode = "1"
        SetOrder()
        MenuReverse.Checked = False
        MenuOrder.Checked = True
        MenuRandom.Checked = False
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub

    Private Sub MenuReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuReverse.Click
        cDispOrderMode = "2"
        SetOrder()
        MenuReverse.Checked = True
        MenuOrder.Checked = False
        MenuRandom.Checked = False
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub

    Private Sub MenuRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRandom.Click
        cDispOrderMode = "3"
        SetOrder()
        MenuReverse.Checked = False
        MenuOrder.Checked = False
        MenuRandom.Checked = True
        WriteIni()
        MovePage(Keys.Right)
        MovePage(Keys.Left)
    End Sub

    '新規ファイル
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            FileName = SaveFileDialog1.FileName
            ' pos is one past the last backslash, or 0 when there is none, so FileName2 is the
            ' bare file name in both cases.
            Dim pos As Integer = FileName.LastIndexOf("\") + 1
            FileName2 = FileName.Substring(pos) 'ファイル名のみ取得

            ' Resets to a single card with mark "2" and empty text. That entry has no tab, so
            ' Mid(...,3) shows empty text for it.
            bCntOver = False
            iMax = 0
            dspCount = 0
            strItem1(0) = "2"
            strItem2(0) = ""
            SetOrder()

            TreeView1.Focus()

            ' Creates or truncates the chosen file at zero length; card content reaches it later
            ' through WriteFile.
            Dim sw As New StreamWriter(SaveFileDialog1.FileName)
            sw.Close()

        End If
    End Sub

    Private Sub MenuUpCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpCopy.Click
        ' Copy, cut and paste act only on each box's selection. Cut first copies and then clears
        ' the selection, which raises TextChanged and so saves the file.
        Clipboard.SetDataObject(TextBox1.SelectedText)
    End Sub

    Private Sub MenuUpPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpPaste.Click
        TextBox1.SelectedText = Clipboard.GetDataObject().GetData(DataFormats.UnicodeText)
    End Sub

    Private Sub MenuUpCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpCut.Click
        Clipboard.SetDataObject(TextBox1.SelectedText)
        TextBox1.SelectedText = ""
    End Sub

    Private Sub MenuDownCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownCopy.Click
        Clipboard.SetDataObject(TextBox2.SelectedText)
    End Sub

    Private Sub MenuDownPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownPaste.Click
        TextBox2.SelectedText = Clipboard.GetDataObject().GetData(DataFormats.UnicodeText)
    End Sub

    Private Sub MenuDownCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownCut.Click
        Clipboard.SetDataObject(TextBox2.SelectedText)
        TextBox2.SelectedText = ""
    End Sub

    Private Sub MenuUpLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpLaunch.Click
        ' Launch passes only the selected text to FileLaunch, and FileLaunch uses the last line of
        ' it.
        FileLaunch(TextBox1.SelectedText)
    End Sub

    Private Sub MenuDownLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDownLaunch.Click
        FileLaunch(TextBox2.SelectedText)
    End Sub

    '編集
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus

        'ピンク色の場合
        If bUsePink = True Then

            ' Uses the same colouring as TextBox1_GotFocus.
            TextBox1.BackColor = clrRed2
            TreeView1.SelectedNode.BackColor = clrRed2

        ElseIf bUseYellow = True Then

            TextBox1.BackColor = clrYellow2
            TreeView1.SelectedNode.BackColor = clrYellow2
        Else
            'それ以外の場合
            TextBox1.BackColor = Color.NavajoWhite
            TreeView1.SelectedNode.BackColor = Color.NavajoWhite
        End If

        TextBox2.BackColor = Color.PaleTurquoise

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        If FileName = "" Then
            Exit Sub
        End If

        ' Tabs are replaced for the same reason as in TextBox1_TextChanged.
        TextBox2.Text = TextBox2.Text.Replace(vbTab, " ")

        ' The lower text is stored whole; only the upper entry carries a mark prefix.
        strItem2(iOrder(dspCount)) = TextBox2.Text

        WriteFile()

    End Sub

    Private Sub DispAllNormal()
        Dim tmp As Integer

        cDispOrderMode = "1"      '表示順序
        MenuReverse.Checked = False
        MenuOrder.Checked = True
        MenuRandom.Checked = False
        chrColorMode = "0"        'ｶｰﾄﾞ表示順序
        MenuAllCard.Checked = True
        MenuRedCard.Checked = False
        MenuRedYellow.Checked = False
        ' The array index of the current card is saved before SetOrder. After the switch to normal
        ' order with all cards, node index equals array index, so node tmp is the same card.
        tmp = iOrder(dspCount)
        SetOrder()
        TreeView1.SelectedNode = TreeView1.Nodes(tmp)
        WriteIni()
    End Sub

    Private Sub MenuFileLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileLaunch.Click
        FileLaunch(TextBox2.Text)
    End Sub

    'カードメニュー
    'カードを削除する
    Private Sub MenuCardDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardDel.Click
        DeleteCard()
    End Sub
    Private Sub MenuCardDel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardDel2.Click
        DeleteCard()
    End Sub
    Private Sub DeleteCard()

        Dim i As Integer

        Dim intCursor As Integer

        ' Requires normal order with no important-only filter. There display position equals array
        ' index, which the shifts below rely on; otherwise the user is asked to switch.
        If cDispOrderMode = "1" And bDspImportant = False Then

            'カードが１枚の場合
            If iMax = 0 Then

                'メッセージ表示
                MessageBox.Show("これ以上削除できません。")
                Exit Sub

            Else

                'カード末尾を削除する場合
                If dspCount = iMax Then
                    ' Deleting the final card only shrinks iMax; the stale slot beyond it is no
                    ' longer written.
                    iMax = iMax - 1
                    dspCount = iMax
                Else

                    'カード先頭・中間を削除する場合
                    intCursor = dspCount
                    ' Shifts the later cards down one slot. For example, with iMax=3 and
                    ' dspCount=1, iMax becomes 2, slot 1 takes slot 2 and slot 2 takes slot 3.
                    ' iOrder is reset to identity over the same range.
                    iMax = iMax - 1

                    For i = intCursor To iMax
                        strItem1(i) = strItem1(i + 1)
                        strItem2(i) = strItem2(i + 1)
                        iOrder(i) = i
                    Next

                End If

                iOrder(dspCount) = dspCount
                intCursor = dspCount
                SetOrder()

                ' Reselects the same display position, which now shows the card that followed the
                ' deleted one, or the new last card.
                TreeView1.SelectedNode = TreeView1.Nodes(intCursor)

                WriteFile()

                TreeView1.Focus()

            End If

        Else
            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        ' Each card operation ends by stopping any MCI playback.
        mciSendString("close all", "", 0, 0)

    End Sub


    Private Sub MenuCardNewFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardNewFront.Click
        InsertCardFront()
    End Sub
    Private Sub MenuCardNewFront2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardNewFront2.Click
        InsertCardFront()
    End Sub
    Private Sub InsertCardFront()
        Dim i As Integer
        Dim intCursor As Integer

        ' Refuses to insert when the arrays are full: slots run from 0 to intMaxCard-1.
        If iMax = intMaxCard - 1 Then

            DspOverMsg()

            Exit Sub

        End If

        If cDispOrderMode = "1" And bDspImportant = False Then
            iMax = iMax + 1

            ' Shifts cards up from the end. For example, with new iMax=4 and dspCount=2, slots 4,
            ' 3 and 2 take slots 3, 2 and 1, and the loop stops when i reaches 1. Slot 2 is then
            ' overwritten by the new card. The i = 0 test stops the loop at the top card, so no
            ' index goes below 0.
            i = iMax
            Do
                strItem1(i) = strItem1(i - 1)
                strItem2(i) = strItem2(i - 1)
                iOrder(i) = i
                i = i - 1
            Loop Until i = dspCount - 1 Or i = 0

            ' The new card gets mark "2", a tab and empty text, so it shows as pink.
            strItem1(dspCount) = "2" & vbTab
            strItem2(dspCount) = ""
            iOrder(dspCount) = dspCount

            intCursor = dspCount
            SetOrder()

            ' intCursor keeps the insert position for reselection after SetOrder has rebuilt the
            ' nodes.
            TreeView1.SelectedNode = TreeView1.Nodes(intCursor)

            WriteFile()

            TextBox1.Focus()

        Else

            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub

    Private Sub MenuAddLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAddLast.Click
        AddCardLast()
    End Sub

    Private Sub MenuCardNewLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardNewLast.Click
        AddCardLast()
    End Sub
    Private Sub AddCardLast()
        'データが一杯か？
        If iMax = intMaxCard - 1 Then
            DspOverMsg()
            Exit Sub
        End If

        If cDispOrderMode = "1" And bDspImportant = False Then

            iMax += 1

            ' iDspMax is set before SetOrder so the rebuilt view includes the appended slot.
            iDspMax = iMax

            iOrder(iMax) = iMax
            dspCount = iMax

            ' The new slot is written through iOrder, which was just set to identity for iMax.
            strItem1(iOrder(dspCount)) = "2" & vbTab
            strItem2(iOrder(dspCount)) = ""

            bUsePink = False
            bUseYellow = False

            ' No direct WriteFile here. Clearing the text boxes below raises their TextChanged
            ' handlers when they held text, and those handlers store into the current card and
            ' save.
            SetOrder()

            TreeView1.SelectedNode = TreeView1.Nodes(iMax)

            TextBox1.Focus()

            'フィールドデータの内容をクリア
            TextBox1.Text = ""
            TextBox2.Text = ""

        Else

            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub

    Private Sub MenuCardMoveTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveTop.Click
        CardMoveTop()
    End Sub
    Private Sub MenuCardMoveTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveTop2.Click
        CardMoveTop()
    End Sub
    Private Sub CardMoveTop()
        Dim strItem1Tmp As String
        Dim strItem2Tmp As String
        Dim i As Integer

        If cDispOrderMode = "1" And bDspImportant = False Then
            If dspCount = 0 Then
                Exit Sub
            End If

            strItem1Tmp = strItem1(dspCount)
            strItem2Tmp = strItem2(dspCount)

            ' Rotates the selected card to the top. For example, with dspCount=2, slot 2 takes
            ' slot 1, slot 1 takes slot 0, and the saved card goes into slot 0.
            For i = dspCount To 1 Step -1
                strItem1(i) = strItem1(i - 1)
                strItem2(i) = strItem2(i - 1)
                iOrder(i) = i
            Next

            strItem1(0) = strItem1Tmp
            strItem2(0) = strItem2Tmp

            SetOrder()

            TreeView1.SelectedNode = TreeView1.Nodes(0)

            WriteFile()

            TreeView1.Focus()

        Else

            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub
    Private Sub MenuCardMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveUp.Click
        CardMoveUp()
    End Sub
    Private Sub MenuCardMoveUp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveUp2.Click
        CardMoveUp()
    End Sub
    Private Sub CardMoveUp()
        Dim strTmp As String
        Dim i As Integer

        If cDispOrderMode = "1" And bDspImportant = False Then
            If dspCount = 0 Then
                Exit Sub
            End If

            ' Swaps the card with the one above it and moves dspCount along, so the selection
            ' follows the moved card. i keeps the target position for reselecting after SetOrder.
            strTmp = strItem1(dspCount)
            strItem1(dspCount) = strItem1(dspCount - 1)
            strItem1(dspCount - 1) = strTmp

            strTmp = strItem2(dspCount)
            strItem2(dspCount) = strItem2(dspCount - 1)
            strItem2(dspCount - 1) = strTmp

            dspCount = dspCount - 1
            iOrder(dspCount) = dspCount
            i = dspCount
            SetOrder()

            TreeView1.SelectedNode = TreeView1.Nodes(i)

            WriteFile()
            TreeView1.Focus()
        Else
            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub
    Private Sub MenuCardMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveDown.Click
        CardMoveDown()
    End Sub
    Private Sub MenuCardMoveDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveDown2.Click
        CardMoveDown()
    End Sub
    Private Sub CardMoveDown()
        Dim strTmp As String
        Dim i As Integer

        If cDispOrderMode = "1" And bDspImportant = False Then
            ' The last card cannot move down; otherwise the card is swapped with the next one and
            ' dspCount follows it.
            If dspCount = iMax Then
                Exit Sub
            End If

            strTmp = strItem1(dspCount + 1)
            strItem1(dspCount + 1) = strItem1(dspCount)
            strItem1(dspCount) = strTmp

            strTmp = strItem2(dspCount + 1)
            strItem2(dspCount + 1) = strItem2(dspCount)
            strItem2(dspCount) = strTmp

            dspCount = dspCount + 1
            iOrder(dspCount) = dspCount
            i = dspCount
            SetOrder()

            TreeView1.SelectedNode = TreeView1.Nodes(i)

            WriteFile()
            TreeView1.Focus()
        Else
            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub
    Private Sub MenuCardMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveLast.Click
        CardMoveLast()
    End Sub
    Private Sub MenuCardMoveLast2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardMoveLast2.Click
        CardMoveLast()
    End Sub
    Private Sub CardMoveLast()
        Dim strItem1Tmp As String
        Dim strItem2Tmp As String
        Dim i As Integer

        If cDispOrderMode = "1" And bDspImportant = False Then
            If dspCount = iMax Then
                Exit Sub
            End If

            strItem1Tmp = strItem1(dspCount)
            strItem2Tmp = strItem2(dspCount)

            ' Rotates the selected card to the end: each later card shifts up one slot and the
            ' saved card lands in slot iMax.
            For i = dspCount To iMax - 1
                strItem1(i) = strItem1(i + 1)
                strItem2(i) = strItem2(i + 1)
                iOrder(i) = i
            Next

            strItem1(iMax) = strItem1Tmp
            strItem2(iMax) = strItem2Tmp

            SetOrder()

            TreeView1.SelectedNode = TreeView1.Nodes(iMax)

            WriteFile()
            TreeView1.Focus()
        Else
            If MessageBox.Show("「正順」・「全カード表示」に変更する必要があります。" & vbCrLf & "変更しますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                DispAllNormal()

            End If
        End If

        mciSendString("close all", "", 0, 0)

    End Sub

    Private Sub MenuVerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVerInfo.Click
        ' Shows Dialog1 modally.
        Dim dlg As New Dialog1
        dlg.ShowDialog()
    End Sub

End Class
