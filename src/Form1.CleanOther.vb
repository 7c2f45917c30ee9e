' Deletes leftover files for the categories ticked on the form: temporary files, logs, cookies,
' recent-item lists, the browser cache and *.sol files. Each file is listed with its size in
' lstLog and in the Log text, and the bytes removed are added to totalsize. Every path starts from
' Drive, which CheckStart sets, so that has to run before any cleaning routine. CleanOther drives
' a run: it reads the check boxes, calls one routine per ticked category, advances progBar, shows
' a done or not-selected picture for each category, and finally turns totalsize into megabytes for
' lblDone. The routines share the form-level fname, fln, result and errorMessage as scratch
' values, and the per-user routines for app data, cookies, recent items, Office and web go through
' CleanFolderOther and GetReadableFiles, which skip unreadable folders instead of ending the
' search.
Imports System.IO
Imports System.Security.AccessControl

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of clnAll: ticking it sets all nine category boxes and unticking clears
    ''' all nine, so unticking throws away any selection the user made by hand after ticking it.
    ''' </summary>
    Private Sub clnAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clnAll.CheckedChanged
        If clnAll.Checked = True Then
            clnBin.Checked = True
            clnOffice.Checked = True
            clnCook.Checked = True
            clnDownload.Checked = True
            clnRecent.Checked = True
            clnWeb.Checked = True
            clnLogs.Checked = True
            clnTmp.Checked = True
            clnApp.Checked = True
        End If
        If clnAll.Checked = False Then
            clnBin.Checked = False
            clnOffice.Checked = False
            clnCook.Checked = False
            clnDownload.Checked = False
            clnRecent.Checked = False
            clnWeb.Checked = False
            clnLogs.Checked = False
            clnTmp.Checked = False
            clnApp.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Searches the whole All Users Application Data tree three times, for *.log, *.tmp and
    ''' *log*.txt, then searches the Flash Player folder below it for *.sol. Each pass lists the
    ''' tree with GetFiles before its loop starts and outside the Try, so an error while listing a
    ''' folder is not caught in this method, while an error on one file only logs its message and
    ''' moves on to the next file.
    ''' </summary>
    Private Sub CleanApp_Click()


        If Directory.Exists(Drive & "Documents and Settings\All Users\Application Data\") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "Documents and Settings\All Users\Application Data\", FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = afile
                    ' FileLen returns bytes, and CInt rounds the KB text to the nearest whole
                    ' number with halves to even: 1,536 bytes is 1.5 and shows as 2KB, 2,560 bytes
                    ' is 2.5 and shows as 2KB, and 512 bytes is 0.5 and shows as 0KB.
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    ' The file is listed before the delete and counted in totalsize only after it.
                    ' A file that cannot be deleted still appears in lstLog and Log, with the
                    ' error message after it in lstLog only, but it adds nothing to the total.
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)

                End Try
            Next
        End If

        If Directory.Exists(Drive & "Documents and Settings\All Users\Application Data\") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "Documents and Settings\All Users\Application Data\", FileIO.SearchOption.SearchAllSubDirectories, "*.tmp")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)

                End Try
            Next
        End If


        ' *log*.txt matches any .txt file whose name contains log, such as setuplog.txt or
        ' app.log.txt.
        If Directory.Exists(Drive & "Documents and Settings\All Users\Application Data\") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "Documents and Settings\All Users\Application Data\", FileIO.SearchOption.SearchAllSubDirectories, "*log*.txt")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)

                End Try
            Next
        End If


        ' Flash Player gets its own pass because *.sol is searched for only below this folder, not
        ' in the rest of Application Data.
        If Directory.Exists(Drive & "Documents and Settings\All Users\Application Data\Macromedia\Flash Player") Then

            For Each aFile In My.Computer.FileSystem.GetFiles(Drive & "Documents and Settings\All Users\Application Data\Macromedia\Flash Player", _
                FileIO.SearchOption.SearchAllSubDirectories, "*.sol")
                Try
                    fname = aFile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(aFile & "   Size :      " & result)
                    Log = Log & vbNewLine & aFile & "   Size :      " & result
                    File.Delete(aFile)
                    totalsize = totalsize + fln
                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)

                End Try
            Next

        End If


    End Sub
    ''' <summary>
    ''' The loop never exits early, so when several drives hold a WINDOWS folder, the last one in
    ''' GetDrives order wins. s.Name keeps its trailing backslash, so Drive stores a value such as
    ''' "D:\".
    ''' </summary>
    Private Sub CheckStart()
        For Each s As DriveInfo In DriveInfo.GetDrives()
            If My.Computer.FileSystem.DirectoryExists(s.Name & "\WINDOWS\") Then
                Drive = s.Name
            End If

        Next
        ' In VB a Nothing string equals "", so an unset Drive is defaulted as well. A value set
        ' before this call and not replaced by the loop is kept.
        If Drive = "" Then
            Drive = "C:\"
        End If

    End Sub
    Private Sub CleanOther()
        ' All result pictures are hidden first so none from an earlier run stays on screen. Each
        ' category has three: a plain one shown when it was cleaned, an NS one shown when it was
        ' not selected, and an NO one, which this method only ever hides.
        picWait.Visible = True
        PicTempNS.Visible = False
        PicWebNS.Visible = False
        PicDownNS.Visible = False
        picOffNS.Visible = False

        picLogNS.Visible = False
        picRecNS.Visible = False
        picBinNS.Visible = False
        picCookNS.Visible = False
        picAppNS.Visible = False
        PicWebNo.Visible = False

        picDownNO.Visible = False
        picOffNO.Visible = False
        picLogNO.Visible = False
        picRecNO.Visible = False
        picBinNO.Visible = False

        picCookNO.Visible = False
        picTempNo.Visible = False
        picAppNO.Visible = False

        picTemp.Visible = False
        picWeb.Visible = False
        picDown.Visible = False

        picOff.Visible = False
        picLog.Visible = False
        picRec.Visible = False
        picBin.Visible = False

        picCook.Visible = False
        picApp.Visible = False


        ' The select flags copy the check boxes once so that the empty-selection test below reads
        ' a single set of values.
        Dim selectApp As Boolean
        Dim selectBin As Boolean
        Dim selectCook As Boolean
        Dim selectDown As Boolean
        Dim selectTmp As Boolean
        Dim selectRecent As Boolean
        Dim selectOffice As Boolean
        Dim selectWeb As Boolean
        Dim selectLogs As Boolean
        If clnDownload.Checked = True Then
            selectDown = True
        End If
        If clnApp.Checked = True Then
            selectApp = True
        End If
        If clnCook.Checked = True Then
            selectCook = True
        End If
        If clnTmp.Checked = True Then
            selectTmp = True
        End If
        If clnRecent.Checked = True Then
            selectRecent = True
        End If
        If clnOffice.Checked = True Then
            selectOffice = True
        End If
        If clnWeb.Checked = True Then
            selectWeb = True
        End If
        If clnLogs.Checked = True Then
            selectLogs = True
        End If
        If clnBin.Checked = True Then
            selectBin = True
        End If
        ' The message does not end the method. With nothing ticked the run goes on, and if the
        ' profile folder below exists, every category shows its NS picture, no file is touched,
        ' and lblDone still reports whatever totalsize and i hold.
        If selectApp = False And selectDown = False And selectTmp = False And selectRecent = False And selectOffice = False And selectLogs = False And selectWeb = False And selectBin = False And selectCook = False Then

            MsgBox("No Task was Selected", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

        End If


        ' Cleaning, the per-category pictures and the completion message happen only when
        ' Documents and Settings holds a folder named by My.Settings.Name; otherwise the method
        ' goes straight to hiding progBar and showing lblDone.
        If My.Computer.FileSystem.DirectoryExists(Drive & "Documents and Settings\" & My.Settings.Name) Then
            If clnTmp.Checked = True Then
                CleanTmpOther()
                ' The increments of the eight file categories add up to 100 (15 + 10 + 10 + 10 +
                ' 10 + 20 + 15 + 10); emptying the recycle bin adds nothing.
                progBar.Increment(15)

                selectTmp = True
                picTemp.Visible = True
            Else
                selectTmp = False
                PicTempNS.Visible = True
            End If

            If clnApp.Checked = True Then
                CleanAppOther()
                progBar.Increment(10)

                selectApp = True
                picApp.Visible = True
            Else
                selectTmp = False
                picAppNS.Visible = True
            End If

            If clnDownload.Checked = True Then
                CleanDownloads_Click()
                progBar.Increment(10)

                selectDown = True
                picDown.Visible = True
            Else
                selectDown = False
                PicDownNS.Visible = True
            End If

            If clnRecent.Checked = True Then
                Call CleanRecentOther()
                progBar.Increment(10)

                selectRecent = True
                picRec.Visible = True
            Else
                selectRecent = False
                picRecNS.Visible = True
            End If

            If clnOffice.Checked = True Then
                CleanOfficeOther()
                progBar.Increment(10)

                selectOffice = True

                picOff.Visible = True
            Else
                selectOffice = False
                picOffNS.Visible = True
            End If


            If clnLogs.Checked = True Then
                CleanLogs_click()
                progBar.Increment(20)

                selectLogs = True
                picLog.Visible = True
            Else
                selectLogs = False
                picLogNS.Visible = True
            End If
            If clnWeb.Checked = True Then
                CleanWebOther()
                progBar.Increment(15)

                selectWeb = True
                picWeb.Visible = True
            Else
                selectWeb = False
                PicWebNS.Visible = True
            End If


            ' Here the bar moves before the cookie routine runs rather than after, which changes
            ' only when the progress shows, not how much it moves.
            If clnCook.Checked = True Then
                progBar.Increment(10)
                CleanCookOther()
                selectCook = True
                picCook.Visible = True
            Else
                selectCook = False
                picCookNS.Visible = True
            End If

            If clnBin.Checked = True Then
                ' Empties the recycle bin through the shell, with the form's window handle as
                ' owner and SHERB_NOPROGRESSUI so no progress dialog appears. The bytes freed this
                ' way are never added to totalsize, so lblDone leaves them out.
                SHEmptyRecycleBin(DefInstance.Handle.ToInt32, "", SHERB_NOPROGRESSUI)
                selectBin = True
                picBin.Visible = True
            Else
                selectWeb = False
                picBinNS.Visible = True
            End If
            MsgBox("Clean Compleet", MsgBoxStyle.OkOnly)
        End If
        ' These steps run whether or not the profile folder was found, so progBar is hidden and
        ' lblDone shown after every call.
        progBar.Visible = False
        lblDone.Visible = True

        picWait.Visible = False

        ' totalsize holds bytes until here, and i the bytes of CleanDownloads_Click and
        ' CleanLogs_click, which XP shares; their sum is replaced by whole megabytes. CInt rounds
        ' halves to even, so 2,621,440 bytes (2.5 MB) shows as "2 MB", and Math.Round then has no
        ' decimals left to round.
        totalsize = CInt((totalsize + i) / 1024 / 1024)
        lblDone.Text = Math.Round(totalsize, 2) & " MB is deleted"

    End Sub
    ''' <summary>
    ''' Covers three temp locations. Drive\temp is searched for .log, .txt and .tmp through
    ''' GetFiles, whose listing errors are not caught here. The temp folder of the account running
    ''' the program is searched for .txt, and the Users profile temp of My.Settings.Name for .tmp,
    ''' .log and .txt; both of these go through GetReadableFiles, so unreadable subfolders are
    ''' logged and skipped.
    ''' </summary>
    Private Sub CleanTmpOther()


        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "\temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If

        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "\temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If


        ' When this is the same folder as the profile temp below, its .txt files are searched
        ' twice. Files deleted here are not listed again, but one that failed to delete is listed
        ' again and fails a second time.
        For Each aFile In GetReadableFiles(My.Computer.FileSystem.SpecialDirectories.Temp, FileIO.SearchOption.SearchAllSubDirectories, "*.txt")

            Try

                fname = aFile
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"

                lstLog.Items.Add(aFile & "   Size :      " & result)
                Log = Log & vbNewLine & aFile & "   Size :      " & result
                File.Delete(aFile)
                totalsize = totalsize + fln

            Catch ex As Exception
                errorMessage = ex.Message()
                lstLog.Items.Add(errorMessage)


            End Try
        Next
        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            For Each afile In My.Computer.FileSystem.GetFiles( _
        Drive & "\temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.tmp")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If

        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            For Each afile In GetReadableFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.tmp")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If
        ' Each pattern walks the profile temp tree again from the start, so a folder that cannot
        ' be read logs its error once per pattern, three times in all.
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            For Each afile In GetReadableFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            For Each afile In GetReadableFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)


                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deletes the files under folder that match pattern, including subfolders, the way each block of
    ''' CleanTmpOther does. A missing folder is skipped.
    ''' </summary>
    Private Sub CleanFolderOther(ByVal folder As String, ByVal pattern As String)
        If My.Computer.FileSystem.DirectoryExists(folder) Then
            For Each afile In GetReadableFiles(folder, FileIO.SearchOption.SearchAllSubDirectories, pattern)
                Try
                    fname = afile
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"

                    lstLog.Items.Add(afile & "   Size :      " & result)
                    Log = Log & vbNewLine & afile & "   Size :      " & result
                    ' Same rule as the other passes: the file is listed before the delete and
                    ' counted only after it succeeds. For example, a 3,072-byte file shows as 3KB
                    ' and adds 3,072 to totalsize.
                    File.Delete(afile)
                    totalsize = totalsize + fln

                Catch ex As Exception
                    errorMessage = ex.Message()
                    lstLog.Items.Add(errorMessage)
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' GetFiles, but a folder or subfolder that cannot be read puts its error in lstLog and is
    ''' skipped, so the rest of the search and the folders after it still run.
    ''' </summary>
    Private Function GetReadableFiles(ByVal folder As String, ByVal depth As FileIO.SearchOption, ByVal pattern As String) As List(Of String)
        ' Lists the folder's own files first, then recurses depth-first into each subfolder, with
        ' each call in its own Try. So if folder A holds a readable subfolder C and an unreadable
        ' subfolder B, the result has the files of A and C, and lstLog gets B's error.
        Dim found As New List(Of String)
        Try
            found.AddRange(My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchTopLevelOnly, pattern))
            ' With SearchTopLevelOnly the result is just the single GetFiles listing, with no
            ' recursion.
            If depth = FileIO.SearchOption.SearchAllSubDirectories Then
                ' If GetDirectories fails after the top-level files were added, those files stay
                ' in found and only the subfolders are lost.
                For Each subfolder In My.Computer.FileSystem.GetDirectories(folder)
                    found.AddRange(GetReadableFiles(subfolder, depth, pattern))
                Next
            End If
        Catch ex As Exception
            errorMessage = ex.Message()
            lstLog.Items.Add(errorMessage)
        End Try
        ' Returns an empty list, never Nothing, when the folder cannot be read at all.
        Return found
    End Function

    ' The folders and patterns below are those that ScanOther lists for each category.
    Private Sub CleanAppOther()
        ' Both patterns search all of AppData\Local, including subfolders such as Temp, so .log
        ' files there are reached by this category as well as by the temp one.
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\", "*log8.txt")
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\", "*.log")
    End Sub

    ''' <summary>
    ''' Only .txt files in the Cookies tree are removed; other files there stay.
    ''' </summary>
    Private Sub CleanCookOther()
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Cookies\", "*.txt")
    End Sub

    ''' <summary>
    ''' *.* matches every file in the Recent tree and its subfolders, so every entry is a candidate,
    ''' not just one type.
    ''' </summary>
    Private Sub CleanRecentOther()
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Recent", "*.*")
    End Sub

    ''' <summary>
    ''' As with Recent, *.* makes every file in the Office Recent tree a candidate for deletion.
    ''' </summary>
    Private Sub CleanOfficeOther()
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Office\Recent", "*.*")
    End Sub

    ' ScanOther has no web block: this is the folder that CleanWeb_Click cleans on XP, in the
    ' profile layout of later versions.
    Private Sub CleanWebOther()
        ' Every file in the cache tree is a candidate; files that cannot be deleted stay, and
        ' their error goes to lstLog.
        CleanFolderOther(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Microsoft\Windows\Temporary Internet Files\", "*.*")
    End Sub
End Class
