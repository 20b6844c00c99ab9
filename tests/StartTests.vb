Imports mobatan2w.Tests.App

''' <summary>Jobs 1, 2, 3, 19 and 20: start, open, new file, version dialog, exit.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartAsksForACardFileAndClosesWhenBothDialogsAreCancelled()
        Using a As New App()
            ' Main runs the program's own start. The first Cancel answers the open dialog and the
            ' second answers the save dialog offered next. After that, every form must be
            ' disposed.
            a.Run(Sub() mobatan2w.My.MyApplication.Main({}), DialogResult.Cancel, DialogResult.Cancel)
            Assert.Contains("Open", a.Said(0))
            Assert.Contains("Save", a.Said(1))
            Assert.True(Application.OpenForms.Cast(Of Form).All(Function(f) f.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndItsSizeIsKeptForTheNextStart()
        Using a As New App(Card(0, "apple", "りんご"))
            Dim size As Size
            ' The Action runs only once no dialog is open, that is after the card file has been
            ' chosen. It grows the client area by 37 by 23 so the size differs from the stored
            ' one, then exits through the menu.
            a.Run(Sub() mobatan2w.My.MyApplication.Main({}), a.Cards,
                  CType(Sub()
                            Dim f = App.Shown()
                            size = New Size(f.ClientSize.Width + 37, f.ClientSize.Height + 23)
                            f.ClientSize = size
                            f.MenuExit.PerformClick()
                        End Sub, Action))
            Assert.True(Application.OpenForms.Cast(Of Form).All(Function(f) f.IsDisposed))
            ' Reload rereads the settings from storage, so the second start must get its size from
            ' what exit saved.
            mobatan2w.My.MySettings.Default.Reload()
            Dim again As Size
            a.Run(Sub() mobatan2w.My.MyApplication.Main({}), a.Cards,
                  CType(Sub()
                            Dim f = App.Shown()
                            again = f.ClientSize
                            f.Close()
                        End Sub, Action))
            Assert.Equal(size, again)
        End Using
    End Sub

    <Fact>
    Public Sub CancellingTheOpenDialogOffersANewFileThatHoldsOneRedCard()
        Using a As New App()
            Dim made = Path.Combine(a.Dir, "new.txt")
            ' Cancel answers the open dialog, and the path is then typed into the dialog that
            ' follows. The file it creates holds a single red card.
            a.Start(DialogResult.Cancel, made)
            Assert.True(File.Exists(made))
            Assert.Equal(a.F.clrRed, a.F.TreeView1.Nodes.Cast(Of TreeNode).Single().BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub OpenReadsEachEncodingWithLineBreaksMarksAndCounts()
        ' The blank line is skipped, which leaves three nodes and counts of 3. "<br>" and "<BR>"
        ' both become CRLF. Mark 1 shows as clrYellow and mark 2 as clrRed.
        Dim lines = {Card(0, "apple<br>fruit", "りんご"), "", Card(1, "dog", "犬<BR>いぬ"), Card(2, "cat", "猫")}
        Using a As New App(lines)
            a.Start()
            Assert.Equal("apple" & vbCrLf & "fruit", a.F.TextBox1.Text)
            Assert.Equal({a.F.clrYellow, a.F.clrRed}, {a.F.TreeView1.Nodes(1).BackColor, a.F.TreeView1.Nodes(2).BackColor})
            a.F.TreeView1.SelectedNode = a.F.TreeView1.Nodes(1)
            Assert.Equal("犬" & vbCrLf & "いぬ", a.F.TextBox2.Text)
            Assert.StartsWith("   2 / 3 / 3 正順 [", a.F.ToolStripStatusLabel1.Text)
            ' The same two cards are written in each encoding and reopened; every encoding must
            ' yield the same node texts.
            For Each enc In {Text.Encoding.BigEndianUnicode, New Text.UTF8Encoding(True), Text.Encoding.Default}
                Write(a.Cards, enc, {Card(0, "犬", "dog"), Card(0, "猫", "cat")})
                a.Run(AddressOf a.F.MenuOpen.PerformClick, a.Cards)
                Assert.Equal({"犬", "猫"}, a.Nodes())
            Next
            ' A line that holds only a mark and a question still loads as a card.
            Write(a.Cards, Text.Encoding.Unicode, {Card(0, "鳥", "bird"), "0" & vbTab & "魚"})
            a.Run(AddressOf a.F.ToolStripButton6.PerformClick, a.Cards)
            Assert.Equal({"鳥", "魚"}, a.Nodes())
        End Using
    End Sub

    <Fact>
    Public Sub NewFileIsCreatedAndHoldsItsRedCardOnceTyped()
        Using a As New App(Card(0, "apple", "りんご"))
            a.Start()
            Dim made = Path.Combine(a.Dir, "new.txt")
            ' The new file shows one blank node. Reopening it shows that node as red, and typing
            ' writes mark 2.
            a.Run(AddressOf a.F.MenuNewFile.PerformClick, made)
            Assert.True(File.Exists(made))
            Assert.Equal({""}, a.Nodes())
            a.Run(AddressOf a.F.MenuOpen.PerformClick, made)
            Assert.Equal(a.F.clrRed, a.F.TreeView1.Nodes.Cast(Of TreeNode).Single().BackColor)
            a.F.TextBox1.Text = "cat"
            Assert.Equal({Card(2, "cat", "")}, File.ReadAllLines(made))
        End Using
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheTitleAndVersionAndClosesOnOK()
        Using a As New App(Card(0, "apple", "りんご"))
            a.Start()
            a.Run(AddressOf a.F.MenuVerInfo.PerformClick, DialogResult.OK)
            ' The version dialog's text holds the form title, a CRLF and the version. OK closes
            ' it, so no Dialog1 stays open.
            Assert.Contains(a.F.Text & vbCrLf & "Version 1.0.0.0", a.Said.Last())
            Assert.False(Application.OpenForms.OfType(Of mobatan2w.Dialog1).Any())
        End Using
    End Sub

    <Fact>
    Public Sub OverTheTrialLimitTheStartShowsThePurchaseMessageAndCloses()
        Using a As New App(Enumerable.Range(1, 11).Select(Function(i) Card(0, "q" & i, "a")).ToArray())
            ' At start, the eleven-card file is chosen in the dialog and the message is answered
            ' with OK. The form must end up disposed.
            a.Start(a.Cards, DialogResult.OK)
            Assert.Contains("ライセンスキーをご購入", a.Said.Last())
            Assert.True(a.F.IsDisposed)
        End Using
    End Sub

End Class
