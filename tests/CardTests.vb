Imports mobatan2w.Tests.App

''' <summary>Jobs 4 to 9: browse, mark, edit, insert and add, delete, move.</summary>
Public Class CardTests

    ''' <summary>
    ''' Joins the question field (the second tab-separated field) of each saved line with spaces.
    ''' For example, the lines "0 tab c tab 3" and "0 tab a tab 1" give "c a". A line without a tab
    ''' would make index 1 throw.
    ''' </summary>
    Private Shared Function Questions(a As App) As String
        Return String.Join(" ", a.Saved().Select(Function(l) l.Split(CChar(vbTab))(1)))
    End Function

    <Fact>
    Public Sub BrowseShowsTheSelectedCardAndWrapsAtTheEnds()
        Using a As New App(Card(0, "q1", "a1"), Card(0, "q2", "a2"), Card(0, "q3", "a3"))
            a.Start()
            Dim t = a.F.TreeView1
            ' Setting SelectedNode is enough to fill both text boxes; no key or click is needed.
            t.SelectedNode = t.Nodes(2)
            Assert.Equal({"q3", "a3"}, {a.F.TextBox1.Text, a.F.TextBox2.Text})
            ' App.Key calls OnKeyDown directly. Down on the last of three nodes must wrap to the
            ' first for q1 to show.
            App.Key(t, Keys.Down)
            Assert.Equal("q1", a.F.TextBox1.Text)
            App.Key(t, Keys.Up)
            Assert.Equal("q3", a.F.TextBox1.Text)
            ' Return on q3 wraps to q1 as well, and the assert checks that it fills both boxes.
            App.Key(t, Keys.Return)
            Assert.Equal({"q1", "a1"}, {a.F.TextBox1.Text, a.F.TextBox2.Text})
            App.Key(t, Keys.Space)
            Assert.Equal("q2", t.SelectedNode.Text)
            a.F.ToolStripButton16.PerformClick()
            Assert.Equal("q3", a.F.TextBox1.Text)
            a.F.ToolStripButton9.PerformClick()
            a.F.ToolStripButton9.PerformClick()
            a.F.ToolStripButton9.PerformClick()
            Assert.Equal({"q3", "a3"}, {a.F.TextBox1.Text, a.F.TextBox2.Text})
            ' The status text starts with the position and two counts, padded on the left. With
            ' three cards and the third selected it reads "3 / 3 / 3".
            Assert.StartsWith("   3 / 3 / 3 ", a.F.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MarkCyclesWithRightAndLeftAndIsSetByTheMarkButtons()
        Using a As New App(Card(0, "q1", "a1"), Card(0, "q2", "a2"))
            a.Start()
            Dim marks = ""
            ' Saved() rereads the file after every key, so each mark change must already be
            ' written. Right goes 0, 2, 1, 0 and Left goes 0, 1, 2, 0, which gives the first six
            ' characters "210120".
            For Each k In {Keys.Right, Keys.Right, Keys.Right, Keys.Left, Keys.Left, Keys.Left}
                App.Key(a.F.TreeView1, k)
                marks &= a.Saved()(0)(0)
            Next
            ' The buttons 19, 18, 17 and 19 set marks 2, 1, 0 and 2, which gives "1202". The final
            ' mark 2 must also show as clrRed on the node.
            For Each b In {a.F.ToolStripButton19, a.F.ToolStripButton18, a.F.ToolStripButton17, a.F.ToolStripButton19}
                b.PerformClick()
                marks &= a.Saved()(0)(0)
            Next
            Assert.Equal("2101202102", marks)
            Assert.Equal(a.F.clrRed, a.F.TreeView1.Nodes(0).BackColor)
            Assert.Equal(Card(0, "q2", "a2"), a.Saved()(1))
        End Using
    End Sub

    <Fact>
    Public Sub EditingEitherBoxRewritesTheCardWithTabsAsSpacesAndBreaksAsBr()
        Using a As New App(Card(1, "q1", "a1"), Card(0, "q2", "a2"))
            a.Start()
            ' Setting Text fires the change handling. A tab becomes a space, and both CRLF and a
            ' lone LF become "<br>". The card keeps its mark of 1.
            a.F.TextBox1.Text = "new" & vbTab & "q"
            a.F.TextBox2.Text = "l1" & vbCrLf & "l2" & vbTab & "x" & vbLf & "l3"
            Assert.Equal({Card(1, "new q", "l1<br>l2 x<br>l3"), Card(0, "q2", "a2")}, a.Saved())
            Assert.Equal("new q", a.F.TreeView1.Nodes(0).Text)
            ' While this stream holds the card file with read-only sharing, the program cannot
            ' write it. The failed save must open exactly one dialog, its text must name the file,
            ' and OK closes it.
            Using other As New FileStream(a.Cards, FileMode.Open, FileAccess.Read, FileShare.Read)
                a.Run(Sub() a.F.TextBox2.Text = "unsaved", DialogResult.OK)
            End Using
            Assert.Contains(a.Cards, a.Said.Single())
        End Using
    End Sub

    <Fact>
    Public Sub NewCardsGoBeforeTheSelectedOneOrAtTheEndAsRedCards()
        Using a As New App(Card(0, "q1", "a1"), Card(0, "q2", "a2"))
            a.Start()
            ' With q2 selected, each of the three inserts puts a blank mark-2 card before q2, so
            ' all three land between q1 and q2.
            a.F.TreeView1.SelectedNode = a.F.TreeView1.Nodes(1)
            a.F.MenuCardNewFront.PerformClick()
            a.F.MenuCardNewFront2.PerformClick()
            a.F.ToolStripButton2.PerformClick()
            Assert.Equal({Card(0, "q1", "a1"), Card(2, "", ""), Card(2, "", ""), Card(2, "", ""), Card(0, "q2", "a2")}, a.Saved())
            ' The three add actions append blank cards after q2 and leave the last one selected.
            ' That is why typing into TextBox1 next rewrites the eighth card.
            a.F.MenuCardNewLast.PerformClick()
            a.F.MenuAddLast.PerformClick()
            a.F.ToolStripButton3.PerformClick()
            Assert.Equal({"q1", "", "", "", "q2", "", "", ""}, a.Nodes())
            a.F.TextBox1.Text = "last"
            Assert.Equal(Card(2, "last", ""), a.Saved().Last())
            Assert.Equal(a.F.clrRed, a.F.TreeView1.Nodes(7).BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub TheTrialLimitKeepsAFullFileAtTenCardsAndLetsNineTakeOneMore()
        ' cards(n) builds n cards, q1 to qn, each with mark 0.
        Dim cards = Function(n As Integer) Enumerable.Range(1, n).Select(Function(i) Card(0, "q" & i, "a")).ToArray()
        Using a As New App(cards(10))
            a.Start()
            For Each m In {a.F.MenuAddLast, a.F.MenuCardNewFront}
                ' With ten cards, both add and insert must show the message and add nothing.
                a.Run(AddressOf m.PerformClick, DialogResult.OK)
                Assert.Contains("ライセンスキーをご購入", a.Said.Single())
            Next
            Assert.Equal(10, a.Nodes().Length)
            Write(a.Cards, Text.Encoding.Unicode, cards(9))
            ' The file dialog is answered with the path of the file rewritten to nine cards, so
            ' the reopen reads nine. One add then reaches ten.
            a.Run(AddressOf a.F.MenuOpen.PerformClick, a.Cards)
            a.F.MenuAddLast.PerformClick()
            Assert.Equal(10, a.Nodes().Length)
            Write(a.Cards, Text.Encoding.Unicode, cards(11))
            ' An eleven-card file opened from the menu shows the message after the file dialog.
            ' Unlike at start, the form must stay open.
            a.Run(AddressOf a.F.MenuOpen.PerformClick, a.Cards, DialogResult.OK)
            Assert.Contains("ライセンスキーをご購入", a.Said.Last())
            Assert.False(a.F.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedCardButNotTheLastOne()
        Using a As New App(Card(0, "q1", "a1"), Card(0, "q2", "a2"), Card(0, "q3", "a3"))
            a.Start()
            ' Deleting the middle card moves the selection to the card after it.
            a.F.TreeView1.SelectedNode = a.F.TreeView1.Nodes(1)
            a.F.MenuCardDel.PerformClick()
            Assert.Equal({Card(0, "q1", "a1"), Card(0, "q3", "a3")}, a.Saved())
            Assert.Equal("q3", a.F.TreeView1.SelectedNode.Text)
            a.F.MenuCardDel2.PerformClick()
            Assert.Equal({"q1"}, a.Nodes())
            ' Deleting the only card left shows a message answered with OK, and the file keeps
            ' that card.
            a.Run(AddressOf a.F.MenuCardDel.PerformClick, DialogResult.OK)
            Assert.Equal("これ以上削除できません。", a.Said.Single())
            Assert.Equal({Card(0, "q1", "a1")}, a.Saved())
        End Using
    End Sub

    <Fact>
    Public Sub MovePutsTheCardAtTheTopUpDownOrEnd()
        Using a As New App(Card(0, "a", "1"), Card(0, "b", "2"), Card(0, "c", "3"), Card(0, "d", "4"))
            a.Start()
            Dim t = a.F.TreeView1
            ' Trace: Top on c gives "c a b d". Down on a gives "c b a d". Last gives "c b d a". Up
            ' gives "c b a d". The selection follows the moved card a each time.
            t.SelectedNode = t.Nodes(2)
            a.F.MenuCardMoveTop.PerformClick()
            Assert.Equal("c a b d", Questions(a))
            t.SelectedNode = t.Nodes(1)
            a.F.MenuCardMoveDown.PerformClick()
            Assert.Equal("c b a d", Questions(a))
            a.F.MenuCardMoveLast.PerformClick()
            Assert.Equal("c b d a", Questions(a))
            a.F.MenuCardMoveUp.PerformClick()
            Assert.Equal("c b a d", Questions(a))
            Assert.Equal({"c", "b", "a", "d"}, a.Nodes())
            Assert.Equal("a", t.SelectedNode.Text)
            ' Together the six moves leave "c b a d". Sorting the answers checks that every answer
            ' survived the reordering, each exactly once.
            a.F.MenuCardMoveTop2.PerformClick()
            a.F.MenuCardMoveDown2.PerformClick()
            a.F.MenuCardMoveLast2.PerformClick()
            a.F.MenuCardMoveUp2.PerformClick()
            a.F.ToolStripButton4.PerformClick()
            a.F.ToolStripButton5.PerformClick()
            Assert.Equal("c b a d", Questions(a))
            Assert.Equal("1 2 3 4", String.Join(" ", a.Saved().Select(Function(l) l.Split(CChar(vbTab))(2)).OrderBy(Function(s) s)))
        End Using
    End Sub

    <Fact>
    Public Sub EditsInAFilteredOrReorderedViewAskToSwitchToAllCardsInOrderFirst()
        Using a As New App(Card(2, "a", "1"), Card(0, "b", "2"), Card(2, "c", "3"))
            a.Start()
            ' The reversed view shows "c b a". Answering No to the question leaves the card where
            ' it is.
            a.F.MenuReverse.PerformClick()
            a.Run(AddressOf a.F.MenuCardMoveTop.PerformClick, DialogResult.No)
            Assert.Equal({"c", "b", "a"}, a.Nodes())
            a.F.MenuRedCard.PerformClick()
            ' The red-card filter is added on top of the reversed view. Each edit must ask the
            ' same question, and No must leave the file as "a b c".
            For Each m In {a.F.MenuCardDel, a.F.MenuCardNewFront, a.F.MenuAddLast, a.F.MenuCardMoveUp, a.F.MenuCardMoveDown, a.F.MenuCardMoveLast}
                a.Run(AddressOf m.PerformClick, DialogResult.No)
                Assert.StartsWith("「正順」・「全カード表示」に変更する必要があります。", a.Said.Single())
            Next
            Assert.Equal("a b c", Questions(a))
            ' Answering Yes switches the view to file order with all cards shown and checks both
            ' menu items.
            a.Run(AddressOf a.F.MenuCardMoveUp.PerformClick, DialogResult.Yes)
            Assert.Equal({"a", "b", "c"}, a.Nodes())
            Assert.True(a.F.MenuOrder.Checked AndAlso a.F.MenuAllCard.Checked)
        End Using
    End Sub

End Class
