Imports System.Reflection
Imports mobatan2w.Tests.App

''' <summary>Jobs 10 to 18: filter, order, hide, study and ToDo, search, font, sound, launch, clipboard.</summary>
Public Class ViewTests

    ''' <summary>
    ''' The tests below expect the card built with 1 to count as yellow and the one built with 2 as
    ''' red, and each question letter echoes its answer so filters can be checked by question text
    ''' alone.
    ''' </summary>
    Private Shared ReadOnly Three As String() = {Card(0, "n", "none"), Card(1, "y", "yellow"), Card(2, "r", "red")}

    <Fact>
    Public Sub FilterShowsRedOnlyRedAndYellowOrAllAndFallsBackToAll()
        Using a As New App(Three)
            a.Start()
            a.F.MenuRedCard.PerformClick()
            Assert.Equal({"r"}, a.Nodes())
            a.F.MenuRedYellow.PerformClick()
            Assert.Equal({"y", "r"}, a.Nodes())
            a.F.MenuAllCard.PerformClick()
            Assert.Equal({"n", "y", "r"}, a.Nodes())
            Assert.Contains("ColorMode=0", File.ReadAllText(App.Ini))
            ' Both reopened cards are built with 0, so neither is yellow nor red.
            Write(a.Cards, Text.Encoding.Unicode, {Card(0, "p", "1"), Card(0, "q", "2")})
            a.Run(AddressOf a.F.MenuOpen.PerformClick, a.Cards)
            ' The red-and-yellow filter would leave nothing here; the assertions expect both cards
            ' to stay and the check mark to fall back to All.
            a.F.MenuRedYellow.PerformClick()
            Assert.Equal({"p", "q"}, a.Nodes())
            Assert.True(a.F.MenuAllCard.Checked AndAlso Not a.F.MenuRedYellow.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub OrderIsForwardReversedOrARandomPermutation()
        Dim qs = Enumerable.Range(0, 10).Select(Function(i) "q" & i).ToArray()
        Using a As New App(qs.Select(Function(q) Card(0, q, "a")).ToArray())
            a.Start()
            a.F.MenuReverse.PerformClick()
            Assert.Equal(qs.Reverse(), a.Nodes())
            a.F.MenuRandom.PerformClick()
            Assert.Equal(qs, a.Nodes().OrderBy(Function(q) q))
            ' The random order is expected to be stored as mode 3 in the ini file.
            Assert.Contains("DispOrderMode=3", File.ReadAllText(App.Ini))
            ' Forward order must be restorable straight from the random order, not only from the
            ' reversed one.
            a.F.MenuOrder.PerformClick()
            Assert.Equal(qs, a.Nodes())
        End Using
    End Sub

    <Fact>
    Public Sub HidingBlacksOutABoxThatReturnAndTheArrowRevealBeforeMovingOn()
        Using a As New App(Three)
            a.Start()
            a.F.MenuDownHide.PerformClick()
            Assert.Equal(Color.Black, a.F.TextBox2.BackColor)
            ' The first Return on a hidden box reveals it on the same card, "n"; the second moves
            ' to "y" and blacks the box out again.
            App.Key(a.F.TreeView1, Keys.Return)
            Assert.Equal({"n", "LightCyan"}, {a.F.TextBox1.Text, a.F.TextBox2.BackColor.Name})
            App.Key(a.F.TreeView1, Keys.Return)
            Assert.Equal({"y", "Black"}, {a.F.TextBox1.Text, a.F.TextBox2.BackColor.Name})
            a.F.MenuUpHide.PerformClick()
            Assert.Equal(Color.Black, a.F.TextBox1.BackColor)
            ' Revealing the hidden question box gives it the card's colour, yellow for "y",
            ' instead of the neutral one.
            a.F.ToolStripButton16.PerformClick()
            Assert.Equal({"y", a.F.clrYellow.Name}, {a.F.TextBox1.Text, a.F.TextBox1.BackColor.Name})
            a.F.MenuNotHide.PerformClick()
            Assert.DoesNotContain(Color.Black, {a.F.TextBox1.BackColor, a.F.TextBox2.BackColor})
            ' The ini file is expected to hold DispMode=3 once hiding is switched off.
            Assert.Contains("DispMode=3", File.ReadAllText(App.Ini))
        End Using
    End Sub

    <Fact>
    Public Sub StudyShowsRedAndYellowShuffledWithAnswersHiddenAndToDoShowsAllInOrder()
        Using a As New App(Three)
            a.Start()
            For Each study In {a.F.MenuStudy, a.F.ToolStripButton8}
                study.PerformClick()
                ' Study mode drops the uncoloured card and shuffles, so only the sorted result is
                ' stable: "r" before "y".
                Assert.Equal({"r", "y"}, a.Nodes().OrderBy(Function(q) q))
                Assert.Equal(Color.Black, a.F.TextBox2.BackColor)
                Assert.True(a.F.MenuRandom.Checked)
                a.F.ToolStripButton7.PerformClick()
                Assert.Equal({"n", "y", "r"}, a.Nodes())
                Assert.NotEqual(Color.Black, a.F.TextBox2.BackColor)
            Next
            a.F.MenuStudy.PerformClick()
            a.F.MenuToDoMemo.PerformClick()
            Assert.Equal({"n", "y", "r"}, a.Nodes())
            Assert.True(a.F.MenuOrder.Checked AndAlso a.F.MenuNotHide.Checked AndAlso a.F.MenuAllCard.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SearchKeepsMatchingCardsAndTurnsTheBoxPinkWhenNothingMatches()
        Using a As New App(Card(0, "Apple", "りんご"), Card(0, "dog", "犬"), Card(0, "cat", "apple pie"))
            a.Start()
            Dim box = a.F.ToolStripTextBox2
            box.Text = "APPLE"
            ' Search ignores case and also looks in answers: "APPLE" hits the question "Apple" and
            ' the answer "apple pie".
            Assert.Equal({"Apple", "cat"}, a.Nodes())
            Assert.Equal(Color.White, box.BackColor)
            box.Text = "zzz"
            ' With no match the list is left whole and only the box colour signals the miss.
            Assert.Equal({"Apple", "dog", "cat"}, a.Nodes())
            Assert.Equal(Color.Pink, box.BackColor)
            box.Text = "dog"
            a.F.MenuAllCard.PerformClick()
            ' Choosing All clears the filter, so the Enter key in the box has to apply "dog"
            ' again.
            App.Key(box.TextBox, Keys.Enter)
            Assert.Equal({"dog"}, a.Nodes())
            a.F.MenuAllCard.PerformClick()
            a.F.ToolStripButton15.PerformClick()
            Assert.Equal({"dog"}, a.Nodes())
            Dim press As New KeyPressEventArgs(ChrW(Keys.Enter))
            ' OnKeyPress is protected on Control, so reflection raises it; the test expects the
            ' box to mark Enter as handled.
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box.TextBox, {press})
            Assert.True(press.Handled)
            box.PerformClick()
            ' Clicking the box selects its whole text, three characters for "dog".
            Assert.Equal(3, box.SelectionLength)
            a.F.TextBox2.SelectAll()
            ' The selected answer text "犬" replaces the search, and the list stays on "dog"
            ' because its answer matches.
            a.F.ToolStripMenuItem2.PerformClick()
            Assert.Equal({"犬", "dog"}, {box.Text, a.Nodes().Single()})
            ' Selecting two characters of the question puts "do" into the search box.
            a.F.TextBox1.Select(0, 2)
            a.F.ToolStripMenuItem1.PerformClick()
            Assert.Equal({"do", "dog"}, {box.Text, a.Nodes().Single()})
        End Using
    End Sub

    <Fact>
    Public Sub FontSizeAppliesToBothBoxesAndTheTreeAndSettingsReturnOnTheNextStart()
        Using a As New App(Three)
            a.Start()
            a.F.MenuSize14.PerformClick()
            Assert.Equal({14.0F, 14.0F, 14.0F}, {a.F.TextBox1.Font.Size, a.F.TextBox2.Font.Size, a.F.TreeView1.Font.Size})
            ' "o" matches the answers "none" and "yellow", so reversed they read y, n.
            a.F.ToolStripTextBox2.Text = "o"
            a.F.MenuReverse.PerformClick()
            Assert.Equal({"y", "n"}, a.Nodes())
            a.F.Close()
            ' After a restart the size and reverse order return but the search text does not, so
            ' all three cards show reversed.
            a.Start()
            Assert.Equal({14.0F, 14.0F}, {a.F.TextBox2.Font.Size, a.F.TreeView1.Font.Size})
            Assert.True(a.F.MenuSize14.Checked AndAlso a.F.MenuReverse.Checked AndAlso a.F.MenuAllCard.Checked)
            Assert.Equal({"r", "y", "n"}, a.Nodes())
            ' Accepting the font dialog must make the tree share the question box's font and write
            ' its name as a font= line.
            a.Run(AddressOf a.F.MenuFontDialog.PerformClick, DialogResult.OK)
            Assert.Equal(a.F.TextBox1.Font, a.F.TreeView1.Font)
            Assert.Contains("font=" & a.F.TextBox1.Font.Name, File.ReadAllLines(App.Ini))
        End Using
    End Sub

    <Fact>
    Public Sub SoundModeIsSavedAndSoundPlayPlaysTheFileOnTheAnswersLastLine()
        Using a As New App()
            Dim wav = Path.Combine(a.Dir, "dog.wav")
            File.WriteAllText(wav, "")
            Write(a.Cards, Text.Encoding.Unicode, {Card(0, "dog", "犬<br> " & wav & "　"), Card(0, "cat", "猫<br>" & wav & ".missing")})
            a.Start()
            ' The cast gives the array a common element type, since a menu item and a toolbar
            ' button differ.
            For Each play In {a.F.MenuSoundPlay, CType(a.F.ToolStripButton1, ToolStripItem)}
                a.Run(AddressOf play.PerformClick, DialogResult.OK)
                ' With sound mode off, each click only shows a prompt to turn it on.
                Assert.Equal("「ファイル」-「サウンド再生モード」でサウンド再生モードをONにしてください。", a.Said.Single())
            Next
            a.F.MenuSoundPlayMode.PerformClick()
            Assert.True(a.F.MenuSoundPlayMode.Checked)
            Assert.Contains("SoundPlayMode=1", File.ReadAllLines(App.Ini))
            Assert.Contains("play """ & wav & """", a.Mci(AddressOf a.F.MenuSoundPlay.PerformClick))
            Assert.Contains("play """ & wav & """", a.Mci(AddressOf a.F.ToolStripButton1.PerformClick))
            Dim sent = a.Mci(Sub() a.F.TreeView1.SelectedNode = a.F.TreeView1.Nodes(1))
            ' Selecting the card whose file is missing must send no play command.
            Assert.DoesNotContain("play", sent)
            a.F.MenuSoundPlayMode.PerformClick()
            Assert.Contains("SoundPlayMode=0", File.ReadAllLines(App.Ini))
        End Using
    End Sub

    <Fact>
    Public Sub LaunchStartsTheFileNamedOnTheLastLineOrInTheSelection()
        Using a As New App()
            Dim script = Path.Combine(a.Dir, "run.sh")
            ' The script touches "$0.$$", leaving one run.sh.<process id> file per launch, so
            ' launches can be counted.
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch ""$0.$$""" & vbLf)
            Process.Start("chmod", "+x " & script).WaitForExit()
            Write(a.Cards, Text.Encoding.Unicode, {Card(0, "start " & script, "note<br>" & script)})
            a.Start()
            ' Polls up to 100 times at 50 ms, about five seconds, for at least n such files.
            Dim launched = Function(n As Integer)
                               For i = 1 To 100
                                   If Directory.GetFiles(a.Dir, "run.sh.*").Length >= n Then Return True
                                   Threading.Thread.Sleep(50)
                               Next
                               Return False
                           End Function
            a.F.MenuFileLaunch.PerformClick()
            Assert.True(launched(1))
            ' Offset 6 skips "start " so that only the path is selected.
            a.F.TextBox1.Select(6, script.Length)
            a.F.MenuUpLaunch.PerformClick()
            Assert.True(launched(2))
            ' Offset 6 assumes the answer box shows "note" plus a two-character line break before
            ' the path.
            a.F.TextBox2.Select(6, script.Length)
            a.F.MenuDownLaunch.PerformClick()
            Assert.True(launched(3))
        End Using
    End Sub

    <Fact>
    Public Sub BothBoxesCopyCutPasteUndoAndSelectAll()
        Using a As New App(Card(0, "q1", "a1"))
            a.Start()
            Dim up = a.F.TextBox1, down = a.F.TextBox2
            a.F.MenuDownAll.PerformClick()
            Assert.Equal(2, down.SelectionLength)
            a.F.MenuDownCut.PerformClick()
            ' Cutting saves the card at once with an empty answer.
            Assert.Equal({"", "a1", Card(0, "q1", "")}, {down.Text, Clipboard.GetText(), a.Saved().Single()})
            a.F.MenuDownUndo.PerformClick()
            Assert.Equal({"a1", Card(0, "q1", "a1")}, {down.Text, a.Saved().Single()})
            a.F.MenuUpAll.PerformClick()
            a.F.MenuUpCut.PerformClick()
            Assert.Equal({"", "q1"}, {up.Text, Clipboard.GetText()})
            a.F.MenuUpUndo.PerformClick()
            Assert.Equal("q1", up.Text)
            ' Only one undo step is kept, so undoing the cut leaves nothing more to undo.
            Assert.False(up.CanUndo)
            a.F.MenuDownAll.PerformClick()
            a.F.MenuDownCopy.PerformClick()
            up.Select(2, 0)
            a.F.MenuUpPaste.PerformClick()
            a.F.MenuUpAll.PerformClick()
            a.F.MenuUpCopy.PerformClick()
            down.Select(0, 0)
            a.F.MenuDownPaste.PerformClick()
            ' Worked through: "a1" pasted at position 2 of "q1" gives "q1a1"; that whole question
            ' pasted at the start of "a1" gives "q1a1a1".
            Assert.Equal(Card(0, "q1a1", "q1a1a1"), a.Saved().Single())
        End Using
    End Sub

End Class
