' Runs a flash-card viewer's file loading, settings and navigation. FileOpen applies the ini
' settings, picks a file, decodes it by its byte-order mark and splits each nonblank line at a tab
' into the parallel question and answer arrays strItem1 and strItem2. SetOrder then turns the
' order and colour modes into iOrder, a list of card indexes to show, and fills TreeView1 from it.
' MovePage walks dspCount through iOrder up to iDspMax, while DispItem1, DispItem1b and
' SetBackColor show the card and colour the two boxes from the mark character at the start of its
' question. WriteIni saves what ReadIni reads, so font, size and layout changes persist.
Imports System.IO
Imports System.Text

Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  'ユーザー操作での移動
  Private Sub MovePage(KeyCode As Object)
    ' dspCount is a position in iOrder (0 to iDspMax) and dspCount2 the card index it maps to.
    ' bUpQuestion is True when TextBox1 holds the current question with its answer below, and
    ' False in the shifted layout, where TextBox1 holds a card's answer and TextBox2 the next
    ' question.
    Select Case KeyCode
      Case Keys.Right
        '次問
        If dspCount = iDspMax Then
          dspCount = 0
        Else
          dspCount = dspCount + 1
        End If
        dspCount2 = iOrder(dspCount)

        bUpQuestion = True
        DispItem1(dspCount2)             '問題

        TextBox2.Text = strItem2(dspCount2)   '解答

        SetBackColor()

      Case Keys.Left  '←
        '前問
        If dspCount = 0 Then
          dspCount = iDspMax
        Else
          dspCount = dspCount - 1
        End If
        dspCount2 = iOrder(dspCount)

        bUpQuestion = True
        DispItem1(dspCount2)

        TextBox2.Text = strItem2(dspCount2)

        SetBackColor()

      Case Keys.Down  '下
        ' Down scrolls by half a card. From the normal layout, the current answer moves up into
        ' TextBox1 and the next card's question goes into TextBox2, because DispItem1 writes
        ' TextBox2 while bUpQuestion is False. From the shifted layout, that card is shown
        ' normally again. With iDspMax 2 at position 2, the top shows the answer of iOrder(2), the
        ' bottom shows the question of iOrder(0), and dspCount becomes 0.
        If bUpQuestion Then
          bUpQuestion = False
          dspCount2 = iOrder(dspCount)
          TextBox1.Text = strItem2(dspCount2)

          If dspCount < iDspMax Then
            dspCount = dspCount + 1
          Else
            dspCount = 0
          End If
          dspCount2 = iOrder(dspCount)
          DispItem1(dspCount2)
        Else
          bUpQuestion = True
          dspCount2 = iOrder(dspCount)
          DispItem1(dspCount2)
          TextBox2.Text = strItem2(dspCount2)
        End If
        SetBackColor()

      Case Keys.Up   '上
        ' Up reverses Down. From the normal layout, the current question drops into TextBox2 and
        ' the answer from the previous position fills TextBox1 (the last position's when at 0),
        ' with dspCount unchanged. From the shifted layout, dspCount steps back one and that card
        ' is shown normally.
        If bUpQuestion Then
          bUpQuestion = False
          If dspCount = 0 Then
            dspCount2 = iOrder(dspCount)
            TextBox1.Text = strItem2(iOrder(iDspMax))
            DispItem1(dspCount2)
          Else
            dspCount2 = iOrder(dspCount)
            DispItem1(dspCount2)
            dspCount2 = iOrder(dspCount - 1)
            TextBox1.Text = strItem2(dspCount2)
          End If
        Else
          bUpQuestion = True
          If dspCount = 0 Then
            dspCount = iDspMax
            dspCount2 = iOrder(dspCount)
            DispItem1(dspCount2)
            TextBox2.Text = strItem2(dspCount2)
          Else
            dspCount = dspCount - 1
            dspCount2 = iOrder(dspCount)
            DispItem1(dspCount2)
            TextBox2.Text = strItem2(dspCount2)
          End If
        End If
        SetBackColor()

      Case Keys.Back  '削除（マーク）

        ' Cycles the mark at the front of the question text. No mark gets "2" prepended, "2"
        ' becomes "1", and "1" is dropped, so "Xabc" goes to "2Xabc", then "1Xabc", then back to
        ' "Xabc". The file is rewritten at once so the mark is kept.
        dspCount2 = iOrder(dspCount)
        Select Case Microsoft.VisualBasic.Left(strItem1(dspCount2), 1)
          Case "1"
            strItem1(dspCount2) = Mid(strItem1(dspCount2), 2)
          Case "2"
            strItem1(dspCount2) = "1" & Mid(strItem1(dspCount2), 2)
          Case Else
            strItem1(dspCount2) = "2" & strItem1(dspCount2)
        End Select

        DispItem1(dspCount2)
        SetBackColor2()
        WriteFile()

      Case Keys.Enter, 229, 134  '「Enterキー」及び「半角/全角キー」
        ' A black box means SetBackColor hid it under cDispMode. The first press only reveals: the
        ' box holding the question takes the mark colour and the other turns light cyan. Only a
        ' press with nothing hidden moves on.
        If TextBox1.BackColor = Color.Black Or TextBox2.BackColor = Color.Black Then
          If bUpQuestion Then
            If bUsePink Then
              TextBox1.BackColor = clrRed
            ElseIf bUseYellow Then
              TextBox1.BackColor = clrYellow
            Else
              TextBox1.BackColor = Color.LemonChiffon
            End If
            TextBox2.BackColor = Color.LightCyan
          Else
            If bUsePink Then
              TextBox2.BackColor = clrRed
            ElseIf bUseYellow Then
              TextBox2.BackColor = clrYellow
            Else
              TextBox2.BackColor = Color.LemonChiffon
            End If
            TextBox1.BackColor = Color.LightCyan
          End If
        Else
          '次問
          If dspCount = iDspMax Then
            dspCount = 0
          Else
            dspCount = dspCount + 1
          End If
          dspCount2 = iOrder(dspCount)

          bUpQuestion = True
          ' DispItem1b colours the boxes itself before placing the text, so the next card can
          ' start out hidden again.
          DispItem1b(dspCount2)             '問題

          TextBox2.Text = strItem2(dspCount2)   '解答
        End If
    End Select
    ' Focus goes back to the tree after every key.
    TreeView1.Focus()
    SetStatusBar()
  End Sub

  'Open
  Private Sub FileOpen()
    ' Settings are applied first, so the card limit set from the key and the display modes are in
    ' place before parsing and ordering. If the open dialog is cancelled while a file is loaded,
    ' nothing changes. With no file loaded, a save dialog starts a new file, and cancelling that
    ' too closes the form.
    Dim ReadFile As StreamReader
    Dim strData, strWork As String
    Dim iTemp As Integer
    Dim s1, s2, s3 As Integer

    ReadIni()

    'Open
    If OpenFileDialog1.ShowDialog = DialogResult.OK Then
      FileName = OpenFileDialog1.FileName

      ' iTemp is one past the last backslash. For "C:\a\b.txt" it is 5, giving FileName2 "b.txt"
      ' and FilePath "C:\a\" with its trailing backslash.
      iTemp = FileName.LastIndexOf("\") + 1
      FileName2 = FileName.Substring(iTemp)

      FilePath = Mid(FileName, 1, iTemp)

    ElseIf FileName = "" Then
      If SaveFileDialog1.ShowDialog = DialogResult.OK Then
        FileName = SaveFileDialog1.FileName

        iTemp = FileName.LastIndexOf("\") + 1
        FileName2 = FileName.Substring(iTemp)

        bCntOver = False
        iMax = 0
        dspCount = 0

        ' A new file starts with one card whose question holds only the "2" mark and whose answer
        ' is empty. iMax 0 is that card's index.
        strItem1(0) = "2"
        strItem2(0) = ""

        SetOrder()
        TreeView1.Focus()
      Else
        Me.Close()
        Exit Sub
      End If

      ' Creates or empties the chosen file on disk.
      Dim dummy As New StreamWriter(SaveFileDialog1.FileName)
      dummy.Close()

      Exit Sub
    Else
      Exit Sub
    End If

    bCntOver = False
    iMax = 0

    ' The first three bytes are checked for a byte-order mark. ReadByte gives -1 past the end, so
    ' a file shorter than the mark falls through to the system default encoding.
    Dim fs As New FileStream(FileName, FileMode.Open)
    s1 = fs.ReadByte     'FFH
    s2 = fs.ReadByte     'FEH
    s3 = fs.ReadByte     'BFH
    fs.Close()

    If s1 = &HFF And s2 = &HFE Then
      ReadFile = New StreamReader(FileName, System.Text.Encoding.Unicode) 'Unicode 0xFFFE
    ElseIf s1 = &HFE And s2 = &HFF Then
      ReadFile = New StreamReader(FileName, System.Text.Encoding.BigEndianUnicode) 'Unicode Big Endian 0xFEFF
    ElseIf s1 = &HEF And s2 = &HBB And s3 = &HBF Then
      ReadFile = New StreamReader(FileName, System.Text.Encoding.UTF8) 'UTF-8 BOM付き
    Else
      ReadFile = New StreamReader(FileName, System.Text.Encoding.Default)
    End If

    Using ReadFile
      Do Until ReadFile.EndOfStream
        strData = ReadFile.ReadLine()
        If strData.Length <> 0 Then
          ' A literal <br> or <BR> in the file stands for a line break inside a card.
          strWork = strData.Replace("<br>", vbCrLf)
          strWork = strWork.Replace("<BR>", vbCrLf)
          ' intMaxCard caps the cards kept. Lines past the cap are counted but not stored, and
          ' bCntOver is set.
          If iMax < intMaxCard Then
            ' The tab search starts at the third character, so a tab within the two-character
            ' prefix that display skips does not split the card.
            iTemp = InStr(3, strWork, vbTab, CompareMethod.Binary)
            ' A line with no such tab is all question, and its answer is empty.
            If iTemp = 0 Then
              ' With the tab appended at the end, iTemp equals the length. The question is then
              ' the whole line and Substring(iTemp) gives an empty answer.
              strWork = strWork & vbTab
              iTemp = strWork.Length
            End If
            strItem1(iMax) = strWork.Substring(0, iTemp - 1)
            strItem2(iMax) = strWork.Substring(iTemp)
          Else
            bCntOver = True
          End If
          iMax = iMax + 1
        End If
      Loop
    End Using

    ' An empty file, such as a new one not yet typed into, gets a new file's single red card.
    If iMax = 0 Then
      strItem1(0) = "2"
      strItem2(0) = ""
      iMax = 1
    End If

    ' Only when every line fitted is iMax turned from a count into the last index (three cards
    ' give 2) and the order rebuilt.
    If bCntOver = False Then
      dspCount = 0

      iMax = iMax - 1
      bUpQuestion = True

      SetOrder()
      TreeView1.Focus()

    End If
  End Sub

  'Read Ini
  Public Sub ReadIni()
    ' Applies setting.ini from the program folder line by line, by prefix. Any exception,
    ' including a missing file, is swallowed. Settings read before the failure stay applied and
    ' the rest keep their current values.
    Try
      strAppPath = Application.StartupPath
      strSettingPathName = strAppPath & "\setting.ini"

      Using sr As StreamReader = New StreamReader(strSettingPathName, System.Text.Encoding.GetEncoding("Shift-JIS"))

        Dim i, j As Integer
        Dim str_iTem1 As String = sr.ReadLine()
        Do
          If str_iTem1.IndexOf("Key=") = 0 Then
            ' The key is accepted when it starts with one of two four-letter prefixes followed by
            ' six characters that IsNumeric accepts. Only then is the card limit raised to
            ' MaxCard.
            strLicenseKey = Mid(str_iTem1, "Key=".Length + 1)
            If Mid(strLicenseKey, 1, 4) = "WBMB" Or Mid(strLicenseKey, 1, 4) = "WGMB" Then
              If IsNumeric(Mid(strLicenseKey, 5, 6)) Then
                bLicensed = True
                intMaxCard = MaxCard
              End If
            End If
          End If
          If str_iTem1.IndexOf("font=") = 0 Then
            strFontName = Mid(str_iTem1, "font=".Length + 1)
          End If
          If str_iTem1.IndexOf("size=") = 0 Then
            ' The font is built from strFontName as it stands when this line is read, so a font=
            ' line must come before size= to take effect; WriteIni writes them in that order. A
            ' size with no menu item is still applied but leaves every size item unchecked.
            i = CInt(Mid(str_iTem1, "size=".Length + 1))
            ChSizeChkOff()
            Select Case i
              Case 6 : MenuSize6.Checked = True
              Case 8 : MenuSize8.Checked = True
              Case 9 : MenuSize9.Checked = True
              Case 10 : MenuSize10.Checked = True
              Case 11 : MenuSize11.Checked = True
              Case 12 : MenuSize12.Checked = True
              Case 13 : MenuSize13.Checked = True
              Case 14 : MenuSize14.Checked = True
              Case 16 : MenuSize16.Checked = True
              Case 18 : MenuSize18.Checked = True
              Case 20 : MenuSize20.Checked = True
            End Select

            Dim fnt As New Font(strFontName, i, FontStyle.Regular)
            TextBox1.Font = fnt
            TextBox2.Font = fnt
            TreeView1.Font = fnt

          End If
          If str_iTem1.IndexOf("SoundPlayMode=") = 0 Then
            chrSoundPlayMode = CChar(Mid(str_iTem1, "SoundPlayMode=".Length + 1))
            Select Case chrSoundPlayMode
              Case "0"
                MenuSoundPlayMode.Checked = False
              Case "1"
                MenuSoundPlayMode.Checked = True
            End Select
          End If
          If str_iTem1.IndexOf("DispOrderMode=") = 0 Then
            cDispOrderMode = CChar(Mid(str_iTem1, "DispOrderMode=".Length + 1))
            Select Case cDispOrderMode
              Case "1"
                MenuOrder.Checked = True
              Case "2"
                MenuReverse.Checked = True
              Case "3"
                MenuRandom.Checked = True
            End Select
          End If
          If str_iTem1.IndexOf("DispMode=") = 0 Then
            cDispMode = CChar(Mid(str_iTem1, "DispMode=".Length + 1))
            Select Case cDispMode
              Case "1"
                MenuDownHide.Checked = True
              Case "2"
                MenuUpHide.Checked = True
              Case "3"
                MenuNotHide.Checked = True
            End Select
          End If
          If str_iTem1.IndexOf("ColorMode=") = 0 Then
            chrColorMode = CChar(Mid(str_iTem1, "ColorMode=".Length + 1))
            Select Case chrColorMode
              Case "0"
                MenuAllCard.Checked = True
              Case "1"
                MenuRedYellow.Checked = True
              Case "2"
                MenuRedCard.Checked = True
              ' Mode "4", the search filter, is loaded as "0", so a started session shows all
              ' cards rather than an old search.
              Case "4"
                MenuAllCard.Checked = True
                chrColorMode = "0"
            End Select
          End If
          If str_iTem1.IndexOf("hight=") = 0 Then
            ' Val reads the leading number and gives 0 for text. Only the height is taken from the
            ' file; the width is kept.
            j = CInt(Val(Mid(str_iTem1, "hight=".Length + 1)))
            i = TextBox1.Size.Width
            TextBox1.Size = New System.Drawing.Size(i, j)
          End If
          If str_iTem1.IndexOf("vertical=") = 0 Then
            i = CInt(Val(Mid(str_iTem1, "vertical=".Length + 1)))
            j = TreeView1.Size.Height
            TreeView1.Size = New System.Drawing.Size(i, j)
          End If
          ' The loop ends when ReadLine returns Nothing at the end of the file.
          str_iTem1 = sr.ReadLine()
        Loop While str_iTem1 IsNot Nothing
      End Using

    Catch exp As Exception
    End Try
  End Sub

  ' Write Ini
  Public Sub WriteIni()
    ' Overwrites setting.ini with the current state in the order ReadIni relies on, font before
    ' size. Errors are swallowed, so a failed save goes unnoticed.
    Try
      Dim sw As New StreamWriter(strSettingPathName, False, System.Text.Encoding.GetEncoding("Shift-JIS"))
      sw.WriteLine("font=" & strFontName)
      sw.WriteLine("size=" & TextBox1.Font.Size.ToString)
      sw.WriteLine("hight=" & TextBox1.Size.Height.ToString)
      sw.WriteLine("DispOrderMode=" & cDispOrderMode)
      sw.WriteLine("DispMode=" & cDispMode)
      sw.WriteLine("ColorMode=" & chrColorMode)
      sw.WriteLine("vertical=" & TreeView1.Size.Width.ToString)
      sw.WriteLine("SoundPlayMode=" & chrSoundPlayMode)
      ' The Key= line is written only when a key was read, so no empty key line appears.
      If strLicenseKey <> "" Then sw.WriteLine("Key=" & strLicenseKey)
      sw.Close()
    Catch exp As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Clears every size check so the caller can then check exactly one.
  ''' </summary>
  Private Sub ChSizeChkOff()
    MenuSize6.Checked = False
    MenuSize8.Checked = False
    MenuSize9.Checked = False
    MenuSize10.Checked = False
    MenuSize11.Checked = False
    MenuSize12.Checked = False
    MenuSize13.Checked = False
    MenuSize14.Checked = False
    MenuSize16.Checked = False
    MenuSize18.Checked = False
    MenuSize20.Checked = False
  End Sub

  'Set Order
  Private Sub SetOrder()
    ' Builds iOrder from cDispOrderMode, then filters it by chrColorMode and refills the tree. Any
    ' other order mode leaves iOrder as it was before the filter runs.
    Dim i, iSet As Integer
    Dim chrSet As Char

    Select Case cDispOrderMode
      Case "1"
        strDispOrder = "正順"
        For i = 0 To iMax
          iOrder(i) = i
        Next
      Case "2"
        strDispOrder = "逆順"
        For i = 0 To iMax
          iOrder(i) = iMax - i
        Next
      Case "3"
        strDispOrder = "ランダム"
        Dim r As New System.Random()
        '初期化
        For i = 0 To iMax
          iOrder(i) = r.Next(0, iMax + 1)
          bChkRnd(i) = False
        Next
        For i = 0 To iMax
          iSet = iOrder(i)
          If bChkRnd(iSet) = False Then
            bChkRnd(iSet) = True
          Else
            iOrder(i) = iOrder(i) + MaxCard
          End If
        Next
        For i = 0 To iMax
          ' The > 999 test picks out the flagged slots, relying on a flagged value exceeding 999,
          ' and gives each one the lowest unclaimed index. With iMax 2, draws 1, 1, 0 become 1,
          ' flagged, 0. The flagged slot takes 2, giving the permutation 1, 2, 0.
          If iOrder(i) > 999 Then
            iSet = 0
            Do While bChkRnd(iSet) = True
              iSet = iSet + 1
            Loop
            bChkRnd(iSet) = True
            iOrder(i) = iSet
          End If
        Next

    End Select

    bDspImportant = False
    iDspMax = 0
    Dim bChkSearch As Boolean = True

    ' Filters in place, packing the kept indexes at the front of iOrder. iDspMax never passes i,
    ' so no write lands on an entry not yet read. Mode "1" keeps marks 1 and 2, "2" keeps only
    ' mark 2, and "4" keeps cards whose question or answer contains strSearch, ignoring case.
    For i = 0 To iMax
      iSet = iOrder(i)
      chrSet = Microsoft.VisualBasic.Left(strItem1(iSet), 1)
      If chrSet = "1" And chrColorMode = "1" Then
        bDspImportant = True
        iOrder(iDspMax) = iSet
        iDspMax = iDspMax + 1
      End If
      If chrSet = "2" And (chrColorMode = "1" Or chrColorMode = "2") Then
        bDspImportant = True
        iOrder(iDspMax) = iSet
        iDspMax = iDspMax + 1
      End If
      If chrColorMode = "4" Then
        If strItem1(iSet).IndexOf(strSearch, StringComparison.OrdinalIgnoreCase) > -1 Or strItem2(iSet).IndexOf(strSearch, StringComparison.OrdinalIgnoreCase) > -1 Then
          bDspImportant = True
          iOrder(iDspMax) = iSet
          iDspMax = iDspMax + 1
          ' bChkSearch stays True only if a non-empty search matched no card, which turns the
          ' search box pink.
          bChkSearch = False
        Else
          ToolStripTextBox2.BackColor = Color.Red
        End If
      End If
    Next

    If strSearch = "" Then
      bChkSearch = False
    End If

    ToolStripTextBox2.BackColor = Color.White
    If chrColorMode = "4" And bChkSearch Then
      ToolStripTextBox2.BackColor = Color.Pink
    End If

    ' If the filter kept nothing, or the mode was "0", all cards are shown and the menu checks are
    ' reset to match.
    If bDspImportant = False Then
      chrColorMode = "0"
      MenuRedYellow.Checked = False
      MenuAllCard.Checked = True
      MenuRedCard.Checked = False
    End If

    ' Filtering leaves a count, which becomes a last index here. Mode "0" shows every card up to
    ' iMax.
    If chrColorMode > "0" Then
      iDspMax = iDspMax - 1
    Else
      iDspMax = iMax
    End If
    dspCount = 0

    TreeView1.BeginUpdate()
    ' bClrListView is raised only while the nodes are being cleared.
    bClrListView = True
    TreeView1.Nodes.Clear()
    bClrListView = False
    TreeView1.ShowLines = False
    TreeView1.ShowPlusMinus = False

    For i = 0 To iDspMax
      dspCount2 = iOrder(i)
      chrSet = Microsoft.VisualBasic.Left(strItem1(dspCount2), 1)
      ' Node text is the question with line breaks swapped for null characters and its first two
      ' characters dropped. The mark picks the node colour.
      Dim strSet As String = strItem1(dspCount2).Replace(vbCrLf, vbNullChar)
      Select Case chrSet
        Case "1"
          TreeView1.Nodes.Add(Mid(strSet, 3)).BackColor = clrYellow
        Case "2"
          TreeView1.Nodes.Add(Mid(strSet, 3)).BackColor = clrRed
        Case Else
          TreeView1.Nodes.Add(Mid(strSet, 3))
      End Select
    Next

    ' Selecting the first node relies on iDspMax being at least 0. The fallback to all cards gives
    ' that whenever iMax is at least 0.
    TreeView1.SelectedNode = TreeView1.Nodes(0)
    TreeView1.EndUpdate()

  End Sub

  ''' <summary>
  ''' Each size item follows this pattern: build a regular font of that size in strFontName, check
  ''' only its own item, apply the font to both boxes and the tree, then save. WriteIni reads the
  ''' size back from TextBox1, so the font must be applied before the save.
  ''' </summary>
  Private Sub MenuSize6_Click(sender As Object, e As EventArgs) Handles MenuSize6.Click
    Dim fnt As New Font(strFontName, 6, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize6.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize8_Click(sender As Object, e As EventArgs) Handles MenuSize8.Click
    Dim fnt As New Font(strFontName, 8, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize8.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize9_Click(sender As Object, e As EventArgs) Handles MenuSize9.Click
    Dim fnt As New Font(strFontName, 9, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize9.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize10_Click(sender As Object, e As EventArgs) Handles MenuSize10.Click
    Dim fnt As New Font(strFontName, 10, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize10.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize11_Click(sender As Object, e As EventArgs) Handles MenuSize11.Click
    Dim fnt As New Font(strFontName, 11, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize11.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize12_Click(sender As Object, e As EventArgs) Handles MenuSize12.Click
    Dim fnt As New Font(strFontName, 12, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize12.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize13_Click(sender As Object, e As EventArgs) Handles MenuSize13.Click
    Dim fnt As New Font(strFontName, 13, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize13.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize14_Click(sender As Object, e As EventArgs) Handles MenuSize14.Click
    Dim fnt As New Font(strFontName, 14, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize14.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize16_Click(sender As Object, e As EventArgs) Handles MenuSize16.Click
    Dim fnt As New Font(strFontName, 16, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize16.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize18_Click(sender As Object, e As EventArgs) Handles MenuSize18.Click
    Dim fnt As New Font(strFontName, 18, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize18.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  Private Sub MenuSize20_Click(sender As Object, e As EventArgs) Handles MenuSize20.Click
    Dim fnt As New Font(strFontName, 20, FontStyle.Regular)
    ChSizeChkOff()
    MenuSize20.Checked = True
    TextBox1.Font = fnt
    TextBox2.Font = fnt
    TreeView1.Font = fnt
    WriteIni()
  End Sub

  ''' <summary>
  ''' Shows a card's question without its two-character prefix, in TextBox1 when bUpQuestion is True
  ''' and otherwise in TextBox2. It sets bUsePink for mark "2" and bUseYellow for mark "1". Colours
  ''' are left alone, so callers run SetBackColor afterwards.
  ''' </summary>
  Private Sub DispItem1(ByVal iCard As Integer)
    bUsePink = False
    bUseYellow = False
    Dim strMark As String = Microsoft.VisualBasic.Left(strItem1(iCard), 1)
    If strMark = "1" Or strMark = "2" Then
      Dim strQuestion As String = Mid(strItem1(iCard), 3)
      If strMark = "2" Then
        bUsePink = True
        If bUpQuestion = True Then
          TextBox1.Text = strQuestion
        Else
          TextBox2.Text = strQuestion
        End If
      Else
        bUseYellow = True
        If bUpQuestion = True Then
          TextBox1.Text = strQuestion
        Else
          TextBox2.Text = strQuestion
        End If
      End If
    Else
      If bUpQuestion = True Then
        TextBox1.Text = Mid(strItem1(iCard), 3)
      Else
        TextBox2.Text = Mid(strItem1(iCard), 3)
      End If
    End If
    TreeView1.Focus()
  End Sub

  ''' <summary>
  ''' Works like DispItem1, but calls SetBackColor itself once the mark flags are set, before the
  ''' text is placed.
  ''' </summary>
  Private Sub DispItem1b(ByVal iCard As Integer)
    bUsePink = False
    bUseYellow = False
    Dim strMark As String = Microsoft.VisualBasic.Left(strItem1(iCard), 1)
    If strMark = "1" Or strMark = "2" Then
      Dim strQuestion As String = Mid(strItem1(iCard), 3)
      If strMark = "2" Then
        bUsePink = True
        SetBackColor()
        If bUpQuestion = True Then
          TextBox1.Text = strQuestion
        Else
          TextBox2.Text = strQuestion
        End If
      Else
        bUseYellow = True
        SetBackColor()
        If bUpQuestion = True Then
          TextBox1.Text = strQuestion
        Else
          TextBox2.Text = strQuestion
        End If
      End If
    Else
      SetBackColor()
      If bUpQuestion = True Then
        TextBox1.Text = Mid(strItem1(iCard), 3)
      Else
        TextBox2.Text = Mid(strItem1(iCard), 3)
      End If
    End If
    TreeView1.Focus()
  End Sub
  ''' <summary>
  ''' Colours TextBox1 from the flags that DispItem1 or DispItem1b set, and TextBox2 light cyan. It
  ''' then blackens one box to hide it: mode "1" hides TextBox2, "2" hides TextBox1, and any other
  ''' mode hides neither. MovePage treats black as hidden.
  ''' </summary>
  Private Sub SetBackColor()
    TextBox2.BackColor = Color.LightCyan
    If bUsePink Then
      TextBox1.BackColor = clrRed
    ElseIf bUseYellow Then
      TextBox1.BackColor = clrYellow
    Else
      TextBox1.BackColor = Color.LemonChiffon
    End If
    Select Case cDispMode
      Case "1"
        TextBox2.BackColor = Color.Black
      Case "2"
        TextBox1.BackColor = Color.Black
    End Select
  End Sub

End Class
