Imports System.Reflection

''' <summary>
''' Writes a card file and starts Form1 on it as the program does (its Load reads setting.ini and
''' asks for the card file). Run answers, in turn, the modal dialogs an action opens: a String is
''' typed into a file dialog and accepted, a DialogResult clicks the button that gives it or is
''' named for it, and an Action runs once no dialog is open. Said holds what the last Run's
''' dialogs said.
''' </summary>
Public Class App
    Implements IDisposable

    Public Shared ReadOnly Ini As String = Path.Combine(Application.StartupPath, "setting.ini")
    ' Kept after the test: Mono's file dialogs start in the folder used last.
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "mobatan2w-tests", Guid.NewGuid().ToString("N"))
    Public ReadOnly Cards As String = Path.Combine(Dir, "cards.txt")
    Public ReadOnly Said As New List(Of String)
    Public F As Form1
    Private ReadOnly replies As New Queue(Of Object)
    Private fault As Exception
    Private waited As Integer
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    Shared Sub New()
        RestoreIni()
    End Sub

    Public Sub New(ParamArray lines() As String)
        AddHandler Application.ThreadException, AddressOf Failed
        Directory.CreateDirectory(Dir)
        Write(Cards, Text.Encoding.Unicode, lines)
    End Sub

    Public Shared Sub RestoreIni()
        File.Copy(Path.Combine(Application.StartupPath, "shipped.ini"), Ini, True)
    End Sub

    Public Shared Function Card(mark As Integer, question As String, answer As String) As String
        Return mark & vbTab & question & vbTab & answer
    End Function

    Public Shared Sub Write(file As String, enc As Text.Encoding, lines() As String)
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, enc)
    End Sub

    ''' <summary>Starts a new Form1 and chooses the card file in its open dialog.</summary>
    Public Sub Start(ParamArray answers() As Object)
        F = New Form1
        Run(AddressOf F.Show, If(answers.Length = 0, {Cards}, answers))
    End Sub

    ''' <summary>Runs the action, answering each dialog it opens; every answer must be used.</summary>
    Public Sub Run(act As Action, ParamArray answers() As Object)
        Said.Clear()
        For Each a In answers
            replies.Enqueue(a)
        Next
        Clock.Start()
        act()
        Application.DoEvents()
        Clock.Stop()
        If fault IsNot Nothing Then Throw New Exception("in the program or a dialog", fault)
        Assert.Empty(replies)
    End Sub

    ''' <summary>Runs the action and returns the MCI commands the program sent meanwhile (the
    ''' winmm stand-in writes them to standard error).</summary>
    Public Function Mci(act As Action) As String
        Dim log = Path.Combine(Dir, "mci.txt")
        Dim keep = dup(2)
        Using fs As New FileStream(log, FileMode.Create)
            dup2(CInt(fs.SafeFileHandle.DangerousGetHandle()), 2)
            Try
                Run(act)
            Finally
                dup2(keep, 2)
            End Try
        End Using
        Return File.ReadAllText(log)
    End Function

    Private Sub Failed(sender As Object, e As Threading.ThreadExceptionEventArgs)
        fault = e.Exception
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Try
            Dim dlg As Form = Nothing
            For Each fm As Form In Application.OpenForms
                If fm.Modal AndAlso fm.Visible Then dlg = fm
            Next
            If replies.Count = 0 OrElse (dlg Is Nothing) <> (TypeOf replies.Peek() Is Action) Then
                ' A dialog that no answer fits is closed after five seconds, and the test fails.
                waited = If(dlg Is Nothing, 0, waited + 1)
                If waited < 100 Then Return
                fault = New Exception("unanswered dialog: " & Told(dlg))
                dlg.Close()
                Return
            End If
            waited = 0
            Dim reply = replies.Dequeue()
            If dlg Is Nothing Then
                CType(reply, Action)()
                Return
            End If
            Said.Add(Told(dlg))
            For Each c As Control In dlg.Controls
                If TypeOf reply Is String Then
                    If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = CStr(reply)
                ElseIf TypeOf c Is Button AndAlso (CType(c, Button).DialogResult = CType(reply, DialogResult) OrElse c.Text = reply.ToString()) Then
                    CType(c, Button).PerformClick()
                    Return
                End If
            Next
            If TypeOf reply Is String Then CType(dlg.AcceptButton, Button).PerformClick()
        Catch ex As Exception
            fault = ex
        End Try
    End Sub

    ''' <summary>A message box's message, or the texts of another dialog's controls.</summary>
    Private Shared Function Told(dlg As Form) As String
        Dim msg = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(msg Is Nothing, String.Join(vbLf, dlg.Controls.Cast(Of Control).Select(Function(c) c.Text)), CStr(msg.GetValue(dlg)))
    End Function

    ''' <summary>Raises the control's KeyDown as a key press does.</summary>
    Public Shared Sub Key(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    ''' <summary>The card file's lines as the program wrote them.</summary>
    Public Function Saved() As String()
        Return File.ReadAllLines(Cards)
    End Function

    ''' <summary>The Form1 that the program's start opened and has not closed.</summary>
    Public Shared Function Shown() As Form1
        Return Application.OpenForms.OfType(Of Form1)().Last(Function(f) Not f.IsDisposed)
    End Function

    Public Function Nodes() As String()
        Return F.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AddressOf Failed
        Clock.Dispose()
        If F IsNot Nothing AndAlso Not F.IsDisposed Then F.Dispose()
        RestoreIni()
    End Sub
End Class
