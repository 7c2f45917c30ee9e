' Holds the state of a Windows Forms window: a shell32 import for emptying the Recycle Bin, a flag
' to pass to it, working fields for paths, counts and log text, and the check boxes, picture
' boxes, buttons, progress bar, label and list box that make up the window. The constructor hands
' control setup to InitializeComponent. Dispose releases the designer's component container before
' the base form cleans up.
Imports Microsoft.VisualBasic.FileIO.FileSystem
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds to the ANSI export of the Win32 call. Under that API, a Nothing root path means every
    ''' drive, dwFlags is a combination of SHERB_ flags, and a return of 0 (S_OK) means success.
    ''' </summary>
    Private Declare Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' The S suffix makes this a Short literal with value 2. It widens to Integer when passed as
    ''' dwFlags and tells the shell not to show its progress dialog.
    ''' </summary>
    Const SHERB_NOPROGRESSUI As Short = &H2S
    Dim instance As System.IO.FileNotFoundException
    Dim instance2 As UnauthorizedAccessException
    Dim Path As String
    Dim Drive As String
    Dim fname As String
    Dim i As Integer
    ''' <summary>
    ''' As an Integer this tops out at 2,147,483,647. With VB's default overflow checking, adding
    ''' past that limit raises an OverflowException rather than wrapping.
    ''' </summary>
    Dim totalsize As Integer
    Dim Log As String
    Dim logsave As String
    Dim errorMessage As String
    ''' <summary>
    ''' This initializer runs for each new instance before the constructor body. It captures the
    ''' current user's Documents folder path once, at creation time.
    ''' </summary>
    Dim Documents As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    ''' <summary>
    ''' Shared fields belong to the Form1 type, so every instance sees the same two values.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization and managed objects must
            ' not be touched. The Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows methods to attach to these controls' events through Handles clauses.
    ''' Friend exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents clnApp As System.Windows.Forms.CheckBox
    Friend WithEvents lblDone As System.Windows.Forms.Label
    Friend WithEvents progBar As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdScan As System.Windows.Forms.Button
    Friend WithEvents clnAll As System.Windows.Forms.CheckBox
    Friend WithEvents clnCook As System.Windows.Forms.CheckBox
    Friend WithEvents clnBin As System.Windows.Forms.CheckBox
    Friend WithEvents clnWeb As System.Windows.Forms.CheckBox
    Friend WithEvents clnLogs As System.Windows.Forms.CheckBox
    Friend WithEvents clnOffice As System.Windows.Forms.CheckBox
    Friend WithEvents clnRecent As System.Windows.Forms.CheckBox
    Friend WithEvents clnTmp As System.Windows.Forms.CheckBox
    Friend WithEvents clnDownload As System.Windows.Forms.CheckBox
    Friend WithEvents picBinNS As System.Windows.Forms.PictureBox
    Friend WithEvents picOffNS As System.Windows.Forms.PictureBox
    Friend WithEvents picRecNS As System.Windows.Forms.PictureBox
    Friend WithEvents cmdClean As System.Windows.Forms.Button
    Friend WithEvents picBinNO As System.Windows.Forms.PictureBox
    Friend WithEvents picBin As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents picOff As System.Windows.Forms.PictureBox
    Friend WithEvents picOffNO As System.Windows.Forms.PictureBox
    Friend WithEvents picRec As System.Windows.Forms.PictureBox
    Friend WithEvents picRecNO As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PicWebNo As System.Windows.Forms.PictureBox
    Friend WithEvents picDownNO As System.Windows.Forms.PictureBox
    Friend WithEvents picLogNO As System.Windows.Forms.PictureBox
    Friend WithEvents picCookNO As System.Windows.Forms.PictureBox
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents picWeb As System.Windows.Forms.PictureBox
    Friend WithEvents picTemp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents picLog As System.Windows.Forms.PictureBox
    Friend WithEvents picCook As System.Windows.Forms.PictureBox
    Friend WithEvents PicWebNS As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicTempNS As System.Windows.Forms.PictureBox
    Friend WithEvents picTempNo As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicDownNS As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents picLogNS As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents picCookNS As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents picAppNS As System.Windows.Forms.PictureBox
    Friend WithEvents picAppNO As System.Windows.Forms.PictureBox
    Friend WithEvents picApp As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLog As System.Windows.Forms.Button
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents picWait As System.Windows.Forms.PictureBox

End Class
