' Holds the main window's card data and licence state, and loads a card file at start-up and from
' the Open menu. The text arrays strItem1 and strItem2, with iOrder and bChkRnd, are all sized to
' the full ceiling MaxCard, while intMaxCard sets the limit actually in force. On load, ReadIni
' runs before FileOpen, so settings read there are in place when the file is opened. The form then
' closes if no file name was set or if bCntOver was raised, and finally sends the MCI "close all"
' command.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Const MaxCard_Trial = 10
    ''' <summary>
    ''' The array bounds below use this constant, and VB bounds are inclusive, so each of those
    ''' arrays has indices 0 to 1000, or 1001 slots; raising intMaxCard therefore needs no ReDim.
    ''' </summary>
    Public Const MaxCard = 1000
    ''' <summary>
    ''' Starts at the trial limit. Only ReadIni's licence key check raises it to MaxCard.
    ''' </summary>
    Public intMaxCard As Integer = MaxCard_Trial
    Public strLicenseKey As String = ""
    ''' <summary>
    ''' Load closes the form when FileName is still empty after FileOpen.
    ''' </summary>
    Dim FileName, FileName2, FilePath As String
    Dim strAppPath As String
    Dim strSettingPathName As String
    Public strItem1(MaxCard) As String
    Public strItem2(MaxCard) As String
    Dim cDispOrderMode As Char
    Dim strDispOrder As String
    Public iOrder(MaxCard) As Integer
    Dim bChkRnd(MaxCard) As Boolean

    Public iMax, iDspMax, dspCount, dspCount2 As Integer
    Dim cDispMode As Char
    Dim bClrListView As Boolean

    Dim chrColorMode As Char
    Dim chrSoundPlayMode As Char
    Dim bDspImportant As Boolean
    Dim bUpQuestion, bUsePink, bUseYellow As Boolean
    ''' <summary>
    ''' Tested right after each FileOpen call, in Load and in MenuOpen_Click, to decide whether
    ''' DspOverMsg is shown.
    ''' </summary>
    Dim bCntOver As Boolean
    Dim strTemp As String

    ''' <summary>
    ''' FromArgb with three arguments gives an opaque colour, here red 255, green 255, blue 120.
    ''' </summary>
    Public clrYellow As Color = Color.FromArgb(&HFF, &HFF, &H78)
    Public clrYellow2 As Color = Color.FromArgb(&HFF, &HE4, &H52)
    Public clrRed As Color = Color.FromArgb(&HFF, &HA5, &HC0)
    Public clrRed2 As Color = Color.FromArgb(&HFF, &H80, &HA3)


    ''' <summary>
    ''' A bound of 10 gives 11 entries, indices 0 to 10.
    ''' </summary>
    Dim strFileName(10) As String
    Dim bFileLaunch As Boolean = False
    Public bLicensed As Boolean = False
    Private strFontName As String
    Private strSearch As String

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents MenuUpUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDownUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDownAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUpAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Uses the ANSI entry point, so the command text is marshalled as ANSI. The MCI error code it
    ''' returns is not checked by any caller.
    ''' </summary>
    Public Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, _
        ByVal lpstrReturnString As String, _
        ByVal uReturnLength As Integer, _
        ByVal hwndCallback As IntPtr) As Integer

    ''' <summary>
    ''' InitializeComponent must run here so the designer-created controls exist before any of this
    ''' form's event handlers run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ReadIni()
        Call FileOpen()
        ' Me.Close does not leave this handler, so the bCntOver check and the MCI call below still
        ' run after it.
        If FileName = "" Then
            Me.Close()
        End If
        If bCntOver = True Then
            Call DspOverMsg()
            Me.Close()
        End If


        ' The empty return buffer with length 0 asks MCI for no reply text, and "close all" closes
        ' every MCI device this process opened.
        mciSendString("close all", "", 0, 0)
    End Sub
    '************************************ファイルを開く処理************************************
    Private Sub MenuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        ' Unlike Load, this handler keeps the form open when bCntOver is set and only shows the
        ' message.
        Call FileOpen()
        If bCntOver = True Then
            Call DspOverMsg()
        End If
    End Sub


End Class
