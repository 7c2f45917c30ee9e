Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the matching files from each folder below in lstLog, appends the same lines to Log and
    ''' adds each file's size in bytes to i. Folders that do not exist are skipped, except the
    ''' system temp folder.
    ''' </summary>
    Private Sub ScanOther()
        ' Only the list is cleared here; Log keeps whatever earlier calls added, and cmdScan_Click
        ' has set i to 0.
        lstLog.Items.Clear()
        ' Downloads directory
        If Directory.Exists(Documents & "\Downloads") Then
            ' GetFiles runs outside the Try, so a failure while listing a folder leaves ScanOther
            ' and none of the later folders are scanned. "*.*" matches every file, including those
            ' without an extension.
            For Each File As String In My.Computer.FileSystem.GetFiles( _
    Documents & "\Downloads", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Try
                    ' fname, fln and result are shared fields rather than locals, so after
                    ' ScanOther returns they hold the values of the last file reached, including
                    ' one whose measuring failed.
                    fname = File
                    ' FileLen throws when the path can no longer be measured, for example when the
                    ' file was deleted after GetFiles listed it; that exception lands in the Catch
                    ' below.
                    fln = FileLen(Trim(fname))
                    ' `/` divides as Double and CInt rounds halves to even, so 1536 bytes shows as
                    ' 2KB, 2560 also as 2KB, and any file under 512 bytes as 0KB. Every block
                    ' below uses the same rounding.
                    result = CInt(fln / 1024) & "KB"
                    ' The entry text (path, three spaces, "Size :", six spaces, size) must stay
                    ' the same in every block, because the later AppData\Local passes look for an
                    ' exact copy of it in lstLog to skip files already listed.
                    lstLog.Items.Add(File & "   Size :      " & result)
                    ' Each entry starts with a line break, so Log begins with an empty line when
                    ' it was empty before.
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    ' i adds raw bytes rather than the rounded KB, so the total can differ from
                    ' the sum of the listed sizes.
                    i = i + fln
                Catch ex As Exception
                    ' On a failure the message goes to the list only, and the file is neither
                    ' written to Log nor counted in i.
                    errorMessage = ex.Message
                    ' errorMessage is a shared field as well, so after the scan it holds the text
                    ' of the last failure, if any.
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        ' The eleven steps of 5 and three of 15 in this method add up to 100.
        progBar.Increment(5)
        '*.log in temp directory
        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            ' Drive\temp is walked once for each pattern (*.log, *.txt and *.tmp), and each pass
            ' checks again that the folder exists and walks its whole tree again.
            For Each File As String In My.Computer.FileSystem.GetFiles( _
    Drive & "\temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        ' Each step is taken whether or not the folder above existed, so a skipped folder still
        ' moves the bar.
        progBar.Increment(5)
        '*.txt in temp directory
        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            For Each File As String In My.Computer.FileSystem.GetFiles( _
    Drive & "\temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        ' Unlike the other blocks, this one has no existence check; a missing temp folder puts
        ' GetReadableFiles' error in the list.
        For Each File As String In GetReadableFiles( _
    My.Computer.FileSystem.SpecialDirectories.Temp, _
    FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
            ' GetReadableFiles is used here and in most AppData passes, while the Drive\temp,
            ' Downloads, Cookies, Recent and Path passes call GetFiles directly, outside any Try.
            Try
                fname = File
                fln = FileLen(Trim(fname))
                result = CInt(fln / 1024) & "KB"
                lstLog.Items.Add(File & "   Size :      " & result)
                Log = Log & vbNewLine & File & "   Size :      " & result
                i = i + fln
            Catch ex As Exception
                errorMessage = ex.Message
                lstLog.Items.Add(errorMessage)
                Continue For
            End Try
        Next
        ' After this step the bar stands at 20.
        progBar.Increment(5)
        If My.Computer.FileSystem.DirectoryExists(Drive & "\temp") Then
            For Each File As String In My.Computer.FileSystem.GetFiles( _
    Drive & "\temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.tmp")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        ' The profile path is built from Drive and My.Settings.Name, so the three Local\Temp
        ' passes only find anything when that setting names an existing folder under Users;
        ' otherwise DirectoryExists is false and they are skipped.
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            For Each File As String In GetReadableFiles( _
    Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.tmp")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        ' The AppData\Local *.log pass further down also matches these files, and its lstLog check
        ' is what keeps them from being listed a second time there.
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            For Each File As String In GetReadableFiles( _
    Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\") Then
            ' SpecialDirectories.Temp is the current user's temp folder; when it is the same
            ' folder as this path, its *.txt files are listed and counted in both passes, since
            ' neither pass checks lstLog.
            For Each File As String In GetReadableFiles( _
    Drive & "\Users\" & My.Settings.Name & "\AppData\Local\Temp\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        ' Cookies is read with GetFiles, so if this folder exists but cannot be listed, ScanOther
        ' ends here and the AppData, Recent and Path passes never run.
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Cookies\") Then
            For Each File As String In My.Computer.FileSystem.GetFiles( _
    Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Cookies\", _
    FileIO.SearchOption.SearchAllSubDirectories, "*.txt")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        ' This and two later steps are 15 instead of 5; after this one the bar stands at 55.
        progBar.Increment(15)
        ' AppData\Local holds Local\Temp, whose files the blocks above have listed: a file whose line
        ' is already in the list is not listed or counted again, here and in the next block.
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\") Then
            ' The pattern "*log8.txt" is used as it stands; it takes only names that end in
            ' exactly that text.
            For Each File As String In GetReadableFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Local\", _
        FileIO.SearchOption.SearchAllSubDirectories, "*log8.txt")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    ' The check compares the whole entry, size included, so a file listed earlier
                    ' as 2KB that has since grown to 3000 bytes now reads 3KB, no longer matches
                    ' and is listed and counted again. Because FileLen runs before the check, a
                    ' file that fails to measure still adds its error even when it was already
                    ' listed. Contains scans the whole list for each file.
                    If lstLog.Items.Contains(File & "   Size :      " & result) Then Continue For
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(15)
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Local\") Then
            ' Every *.log below AppData\Local is walked, Local\Temp included, so the files from
            ' the earlier Local\Temp *.log pass are the ones the check below drops.
            For Each File As String In GetReadableFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Local\", _
        FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    If lstLog.Items.Contains(File & "   Size :      " & result) Then Continue For
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Recent") Then
            ' Recent and Office Recent take every file below them with "*.*" and have no lstLog
            ' check.
            For Each File As String In My.Computer.FileSystem.GetFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Windows\Recent", _
        FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        progBar.Increment(5)
        If My.Computer.FileSystem.DirectoryExists(Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Office\Recent") Then
            For Each File As String In My.Computer.FileSystem.GetFiles( _
        Drive & "\Users\" & My.Settings.Name & "\AppData\Roaming\Microsoft\Office\Recent", _
        FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        ' After this step the bar stands at 95.
        progBar.Increment(15)
        ' Path is a field set outside this method; its two passes run only when it names an
        ' existing folder.
        If My.Computer.FileSystem.DirectoryExists(Path) Then
            For Each File As String In My.Computer.FileSystem.GetFiles( _
        Path, _
        FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
        ' This is the last step and brings the steps to 100, so the *log*.txt pass below runs
        ' after the bar has had its final increment.
        progBar.Increment(5)
        If My.Computer.FileSystem.DirectoryExists(Path) Then
            ' "*log*.txt" takes names with "log" anywhere before a .txt ending, such as
            ' setuplog2.txt; such names never end in .log, so no file is listed by both Path
            ' passes.
            For Each File As String In My.Computer.FileSystem.GetFiles( _
        Path, _
        FileIO.SearchOption.SearchAllSubDirectories, "*log*.txt")
                Try
                    fname = File
                    fln = FileLen(Trim(fname))
                    result = CInt(fln / 1024) & "KB"
                    lstLog.Items.Add(File & "   Size :      " & result)
                    Log = Log & vbNewLine & File & "   Size :      " & result
                    i = i + fln
                Catch ex As Exception
                    errorMessage = ex.Message
                    lstLog.Items.Add(errorMessage)
                    Continue For
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' The XP counterpart of ScanOther: lists, without deleting, each file that Clean's XP routines
    ''' delete, and writes it to lstLog, Log and i as ScanOther does. Folders that do not exist are
    ''' skipped.
    ''' </summary>
    Private Sub Scan()
        ' As in ScanOther, only the list is cleared; Log and i carry on from whatever they already
        ' held.
        lstLog.Items.Clear()
        ' Drive is joined here with no separator, so these paths are well formed only when Drive
        ' ends in a backslash, as in "C:\".
        Dim user As String = Drive & "Documents and Settings\" & My.Settings.Name
        Dim allUsers As String = Drive & "Documents and Settings\All Users\Application Data\"
        ' Short names for the two search depths keep each table row on one line.
        Dim top As FileIO.SearchOption = FileIO.SearchOption.SearchTopLevelOnly
        Dim all As FileIO.SearchOption = FileIO.SearchOption.SearchAllSubDirectories
        ' Folder, search depth and pattern of CleanTmp_Click, CleanApp_Click, CleanDownloads_Click,
        ' CleanRecent_Click, CleanOffice_Click, CleanLogs_click, CleanWeb_Click and CleanCook_Click.
        ' The wbem Logs folder holds the two wbem logs that CleanTmp_Click deletes by name.
        Dim folders(,) As Object = { _
            {Drive & "WINDOWS\", top, "setupapi.log"}, _
            {Drive & "WINDOWS\Debug\UserMode\", top, "userenv.log"}, _
            {Drive & "WINDOWS\System32\wbem\Logs\", top, "*.log"}, _
            {Drive & "WINDOWS\TEMP\", top, "*.log"}, _
            {Drive & "WINDOWS\TEMP\", top, "*log*.txt"}, _
            {My.Computer.FileSystem.SpecialDirectories.Temp, all, "*.log"}, _
            {allUsers, all, "*.log"}, {allUsers, all, "*.tmp"}, {allUsers, all, "*log*.txt"}, _
            {allUsers & "Macromedia\Flash Player", all, "*.sol"}, _
            {Documents & "\Downloads", all, "*.*"}, _
            {user & "\Recent", all, "*"}, _
            {user & "\Application Data\Microsoft\Office\Recent\", all, "*"}, _
            {Path, all, "*.log"}, {Path, all, "*log*.txt"}, _
            {user & "\Local Settings\Temporary Internet Files\Content.IE5\", all, "*.*"}, _
            {user & "\Cookies\", all, "*"}}
        ' Rows are scanned in table order; with 17 rows GetUpperBound(0) is 16, so n runs from 0
        ' to 16.
        For n As Integer = 0 To folders.GetUpperBound(0)
            ' Rows come back as Object and are passed where String and SearchOption are expected,
            ' which relies on late conversion; a new row must keep the folder, depth, pattern
            ' order.
            If My.Computer.FileSystem.DirectoryExists(folders(n, 0)) Then
                ' Every row goes through GetReadableFiles, so no row here calls GetFiles directly
                ' as ScanOther does.
                For Each File As String In GetReadableFiles( _
        folders(n, 0), folders(n, 1), folders(n, 2))
                    Try
                        fname = File
                        fln = FileLen(Trim(fname))
                        result = CInt(fln / 1024) & "KB"
                        ' Entries use the same text as in ScanOther, so the list reads the same
                        ' after either scan.
                        lstLog.Items.Add(File & "   Size :      " & result)
                        Log = Log & vbNewLine & File & "   Size :      " & result
                        i = i + fln
                    Catch ex As Exception
                        errorMessage = ex.Message
                        lstLog.Items.Add(errorMessage)
                        Continue For
                    End Try
                Next
            End If
            ' Multiplying before the integer division keeps the steps even: after the first row
            ' 100 \ 17 gives 5, after the ninth 900 \ 17 gives 52, and after the last 1700 \ 17
            ' gives exactly 100, whereas dividing first would stop at 85. The value is set
            ' outright, not incremented, and is set even for rows whose folder is missing.
            progBar.Value = (n + 1) * 100 \ (folders.GetUpperBound(0) + 1)
        Next
    End Sub

End Class
