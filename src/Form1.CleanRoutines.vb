' Deletes log files, downloads, browser cache, recent-item lists, Office recent lists and cookies
' from fixed Windows folder paths, and reports each file to a list box and to the Log text as it
' goes. Every routine takes the same steps for each file: read its length with FileLen, round it
' to kilobytes, add a line to lstLog and to Log, delete the file, then add the byte count to the
' running total i. The shared fields fln, result, fname, i, Log and errorMessage, together with
' Drive, Documents, Path and My.Settings.Name, tie the routines together. cmdScan_Click resets i,
' runs a scan routine and turns the total into a byte, KB or MB label, and cmdLog_Click writes Log
' to a text file. Fail resets the status pictures after a failed clean.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fln receives FileLen's byte count for the file being handled, and result receives its
    ''' rounded size text such as "2KB"; both are overwritten for each file and shared by all the
    ''' routines below.
    ''' </summary>
    Private fln, result As Object

    ''' <summary>
    ''' Deletes every .log file under Path and its subfolders, then every .txt file whose name
    ''' contains "log". Each file has its own Try, so a locked or vanished file only adds its error
    ''' message to lstLog and the loop moves on.
    ''' </summary>
    Private Sub CleanLogs_click()
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Path, FileIO.SearchOption.SearchAllSubDirectories, "*.log")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                ' The division gives a Double and CInt rounds half to even, so 1536 bytes gives
                ' 1.5 and "2KB", 2560 bytes gives 2.5 and also "2KB", and anything under 512 bytes
                ' shows "0KB".
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                ' Each entry is prefixed with CR LF (Chr(13) & Chr(10)), so Log grows by one line
                ' per file for cmdLog_Click to save.
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                ' The file is listed before it is deleted, so a failed delete still leaves its
                ' line in lstLog and Log, followed by the error message.
                File.Delete(foundfile)
                ' This runs only after File.Delete returns, so i counts the bytes of deleted
                ' files; a file that failed to delete is listed but not counted.
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next

        ' Matches names such as "setuplog.txt", searched under Path with all subfolders, with the
        ' same per-file steps as the loop above.
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Path, FileIO.SearchOption.SearchAllSubDirectories, "*log*.txt")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Returns one shared Form1 and builds a new one when none exists yet or the previous one has
    ''' been disposed; the setter replaces it directly without that check.
    ''' </summary>
    Public Shared Property DefInstance As Form1
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs and is reset as soon as it
                ' returns.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property's own name inside Get sets the value that Get returns.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As Form1)
            m_vb6FormDefInstance = value
        End Set
    End Property

    ''' <summary>
    ''' Removes every file under Documents\Downloads, subfolders included. The folders themselves
    ''' stay, because GetFiles returns files only, and nothing runs when the folder is missing.
    ''' </summary>
    Private Sub CleanDownloads_Click()
        If Directory.Exists(Documents & "\Downloads") Then
            For Each foundfile As String In My.Computer.FileSystem.GetFiles(Documents & "\Downloads", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Try
                    fname = foundfile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(foundfile & "   Size :      " & result)
                    Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                    File.Delete(foundfile)
                    i = i + fln
                Catch ex As System.Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first four fixed log files are handled without Try, so an exception from FileLen or
    ''' File.Delete leaves this method and the later steps don't run. In these blocks i is increased
    ''' before the delete rather than after it.
    ''' </summary>
    Private Sub CleanTmp_Click()
        If My.Computer.FileSystem.FileExists(Drive & "WINDOWS\setupapi.log") Then
            fname = Drive & "WINDOWS\setupapi.log"
            fln = FileLen(Trim(fname))
            result = CInt(fln / 1024) & "KB" 'Converting Bytes to KB
            lstLog.Items.Add(Drive & "WINDOWS\setupapi.log" & "   Size :      " & result)
            i = i + fln
            Log = Log & Chr(13) & Chr(10) & Drive + "WINDOWS\setupapi.log" & "   Size :      " & result
            File.Delete(Drive & "WINDOWS\setupapi.log")
        End If


        If My.Computer.FileSystem.FileExists(Drive & "WINDOWS\Debug\UserMode\userenv.log") Then
            fname = Drive & "WINDOWS\Debug\UserMode\userenv.log"
            fln = FileLen(Trim(fname))
            result = CInt(fln / 1024) & "KB" 'Converting Bytes to KB
            lstLog.Items.Add(Drive & "WINDOWS\Debug\UserMode\userenv.log" & "   Size :      " & result)
            i = i + fln
            Log = Log & Chr(13) & Chr(10) & Drive + "WINDOWS\Debug\UserMode\userenv.log" & "   Size :      " & result
            File.Delete(Drive & "WINDOWS\Debug\UserMode\userenv.log")
        End If


        If My.Computer.FileSystem.FileExists(Drive & "WINDOWS\system32\wbem\Logs\wbemess.log") Then
            fname = Drive & "WINDOWS\system32\wbem\Logs\wbemess.log"
            fln = FileLen(Trim(fname))
            result = CInt(fln / 1024) & "KB" 'Converting Bytes to KB
            lstLog.Items.Add(Drive & "WINDOWS\system32\wbem\Logs\wbemess.log" & "   Size :      " & result)
            i = i + fln
            Log = Log & Chr(13) & Chr(10) & Drive + "WINDOWS\system32\wbem\Logs\wbemess.log" & "   Size :      " & result
            File.Delete(Drive & "WINDOWS\system32\wbem\Logs\wbemess.log")
        End If


        If My.Computer.FileSystem.FileExists(Drive & "WINDOWS\system32\wbem\Logs\wbemcore.log") Then
            fname = Drive & "WINDOWS\system32\wbem\Logs\wbemcore.log"
            fln = FileLen(Trim(fname))
            result = CInt(fln / 1024) & "KB" 'Converting Bytes to KB
            lstLog.Items.Add(Drive & "WINDOWS\system32\wbem\Logs\wbemcore.log" & "   Size :      " & result)
            i = i + fln
            Log = Log & Chr(13) & Chr(10) & Drive + "WINDOWS\system32\wbem\Logs\wbemcore.log" & "   Size :      " & result
            File.Delete(Drive & "WINDOWS\system32\wbem\Logs\wbemcore.log")
        End If


        ' The two wbem files deleted just above no longer exist when this search runs, so it lists
        ' only the remaining .log files at the top level of that folder.
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive + "WINDOWS\System32\wbem\Logs\", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB" 'Converting Bytes to KB
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next


        ' WINDOWS\TEMP is searched at top level only, first for .log files here and then, in the
        ' next loop, for .txt names containing "log".
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive + "WINDOWS\TEMP\", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next

        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive + "WINDOWS\TEMP\", FileIO.SearchOption.SearchTopLevelOnly, "*log*.txt")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next

        ' The user's temp folder is searched through GetReadableFiles with subfolders included,
        ' and each returned path goes through the same list, delete and count steps.
        For Each foundfile As String In GetReadableFiles(My.Computer.FileSystem.SpecialDirectories.Temp, FileIO.SearchOption.SearchAllSubDirectories, "*.log")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Shows a critical message box, then hides the nine NS pictures and shows the nine matching NO
    ''' pictures, one pair for each clean category.
    ''' </summary>
    Private Sub Fail()

        MsgBox("Clean Failed", MsgBoxStyle.Critical)
        PicTempNS.Visible = False
        PicWebNS.Visible = False
        PicDownNS.Visible = False
        picOffNS.Visible = False
        picLogNS.Visible = False
        picRecNS.Visible = False
        picBinNS.Visible = False
        picCookNS.Visible = False
        picAppNS.Visible = False
        picTempNo.Visible = True
        PicWebNo.Visible = True
        picDownNO.Visible = True
        picOffNO.Visible = True
        picLogNO.Visible = True
        picRecNO.Visible = True
        picBinNO.Visible = True
        picCookNO.Visible = True
        picAppNO.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the cache path from Drive and the user name in My.Settings.Name. When that folder is
    ''' absent nothing happens; otherwise every file beneath it is deleted.
    ''' </summary>
    Private Sub CleanWeb_Click()
        If My.Computer.FileSystem.DirectoryExists(Drive & "Documents and Settings\" & My.Settings.Name & "\Local Settings\Temporary Internet Files\Content.IE5\") Then
            For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive & "Documents and Settings\" & My.Settings.Name & "\Local Settings\Temporary Internet Files\Content.IE5\", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Try
                    fname = foundfile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(foundfile & "   Size :      " & result)
                    Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                    File.Delete(foundfile)
                    i = i + fln
                Catch ex As System.Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                End Try
            Next

        End If
    End Sub

    Private Sub CleanRecent_Click()

        ' No DirectoryExists check guards this search. GetFiles throws for a missing folder, and
        ' that happens outside the Try, which only wraps each file.
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive & "Documents and Settings\" & My.Settings.Name & "\Recent", FileIO.SearchOption.SearchAllSubDirectories, "*")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception

                errorMessage = ex.Message

                lstLog.Items.Add(errorMessage)

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Takes the same per-file steps as CleanWeb, but on the Office recent list folder, and is
    ''' again skipped when the folder does not exist.
    ''' </summary>
    Private Sub CleanOffice_Click()
        If My.Computer.FileSystem.DirectoryExists(Drive & "Documents and Settings\" & My.Settings.Name & "\Application Data\Microsoft\Office\Recent\") Then
            For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive & "Documents and Settings\" & My.Settings.Name & "\Application Data\Microsoft\Office\Recent\", FileIO.SearchOption.SearchAllSubDirectories, "*")
                Try
                    fname = foundfile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(foundfile & "   Size :      " & result)
                    Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                    File.Delete(foundfile)
                    i = i + fln
                Catch ex As System.Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                End Try
            Next

        End If
    End Sub

    Private Sub CleanCook_Click()


        ' Like CleanRecent, this search is not guarded by a folder check, so a missing Cookies
        ' folder throws from GetFiles before any file is handled.
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Drive & "Documents and Settings\" & My.Settings.Name & "\Cookies\", FileIO.SearchOption.SearchAllSubDirectories, "*")
            Try
                fname = foundfile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(foundfile & "   Size :      " & result)
                Log = Log & Chr(13) & Chr(10) & foundfile & "   Size :      " & result
                File.Delete(foundfile)
                i = i + fln
            Catch ex As System.Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
            End Try
        Next
    End Sub

    Private Sub cmdScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScan.Click
        ' The OS name decides the routine. An OSFullName containing "XP" selects Scan, and
        ' anything else selects ScanOther. The total starts again from 0 on every scan.
        i = 0
        If My.Computer.Info.OSFullName.Contains("XP") Then
            Call Scan()
        Else
            Call ScanOther()
        End If

        progBar.Visible = False
        lblDone.Visible = True
        cmdLog.Visible = True
        picWait.Visible = False
        ' The tests use strict greater-than, so exactly 1048576 bytes shows "1024 KB" and exactly
        ' 1024 bytes shows "1024 bytes", while 3145728 bytes shows "3 MB".
        If i > 1048576 Then 'Length Mb
            ' i itself is overwritten with the converted value, so once the label is set it no
            ' longer holds a byte count.
            i = i / 1024 / 1024
            lblDone.Text = Math.Round(i, 2) & " MB can be deleted"
        ElseIf i > 1024 Then 'Length Kb
            i = i / 1024
            lblDone.Text = Math.Round(i, 2) & " KB can be deleted"
        Else 'Length Bytes
            lblDone.Text = Math.Round(i, 2) & " bytes can be deleted"
        End If
    End Sub

    ''' <summary>
    ''' Saves the lines gathered in Log to a text file in the Documents folder and keeps its path in
    ''' logsave.
    ''' </summary>
    Private Sub cmdLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLog.Click
        logsave = Documents & "\CleanMe Log.txt"
        ' False overwrites any earlier file at logsave instead of appending to it.
        My.Computer.FileSystem.WriteAllText(logsave, Log, False)
        MsgBox("Log saved to " & logsave)
    End Sub

End Class
