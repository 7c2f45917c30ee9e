Imports System.Reflection

' The clean routines delete files under HOME and TMPDIR: these tests run only under the scratch
' folders that the README's test command makes.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Flags for reaching Form1's private instance fields, methods and properties, and each message
    ''' box's private text field, by reflection.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly home As String = Environment.GetEnvironmentVariable("HOME")
    Private ReadOnly user As String = Environment.UserName
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this id gives each test its own drive, temp
    ''' and Downloads subfolders, and tests never share files.
    ''' </summary>
    Private ReadOnly id As String = Guid.NewGuid().ToString("N")
    ''' <summary>
    ''' Ends in a forward slash, while Form1 appends backslash paths to it; for example, LoadForm
    ''' sets Path to this value followed by "\Program Files\".
    ''' </summary>
    Private ReadOnly drive As String
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Lock adds each unreadable folder here, and Dispose restores its rights afterwards.
    ''' </summary>
    Private ReadOnly locked As New List(Of String)
    Private form As Form1

    Public Sub New()
        ' Both checks must pass: the marker file must exist, and the temp path must start with
        ' HOME's parent. For example, HOME=/s/home with TMPDIR=/s/tmp passes, because the parent
        ' of /s/home is /s.
        If Not File.Exists(home & "/.scratch-home") OrElse Not Path.GetTempPath().StartsWith(Path.GetDirectoryName(home)) Then
            Throw New InvalidOperationException("HOME and TMPDIR must be the scratch folders of the README's test command")
        End If
        ' Made before any form loads, because LoadForm points Form1's Drive at this folder.
        drive = home & "/drive-" & id & "/"
        Directory.CreateDirectory(drive)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is Nothing in tests that never call LoadForm, such as the start test.
        If form IsNot Nothing Then form.Close()
        For Each folder In locked
            ' chmod 700 gives the owner back every right on each locked folder. WaitForExit makes
            ' each chmod finish before the next test starts.
            Process.Start("chmod", "700 """ & folder & """").WaitForExit()
        Next
    End Sub

    ' A loaded form whose system drive is the scratch drive, as Form1_Load sets Drive and Path.
    Private Sub LoadForm()
        form = New Form1()
        ' Makes the default instance the form under test, matching what the start test asserts
        ' after a real start.
        Form1.DefInstance = form
        form.Show()
        ' Set after Show, because Show runs Form1_Load, which sets Drive and Path to their C:\
        ' values (as the start test checks). Values set before Show would be overwritten.
        GetType(Form1).GetField("Drive", Hidden).SetValue(form, drive)
        GetType(Form1).GetField("Path", Hidden).SetValue(form, drive & "\Program Files\")
    End Sub

    ' Runs action and closes every message box it opens, keeping its text.
    Private Sub Answer(ByVal action As Action)
        ' Message boxes are modal, but their message loop still runs this UI-thread timer. Each
        ' tick therefore takes every open form other than the test's form as a box, records its
        ' text and closes it. ToList copies OpenForms first, because closing a form changes that
        ' collection.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                           messages.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' The action runs to the end before Using disposes the timer, so only boxes opened
            ' while it runs are caught.
            action()
        End Using
    End Sub

    Private Sub Invoke(ByVal routine As String)
        ' Calls a private, parameterless Form1 routine by name, such as "Scan" or "Clean", under
        ' Answer so that its message boxes are closed.
        Answer(Sub() GetType(Form1).GetMethod(routine, Hidden).Invoke(form, Nothing))
    End Sub

    ' Creates each file, with its folders, and returns them.
    Private Shared Function MakeFiles(ByVal ParamArray files As String()) As String()
        ' Each file gets seven bytes of text. The same array is returned so callers can build
        ' category lists inline.
        For Each f In files
            Directory.CreateDirectory(Path.GetDirectoryName(f))
            File.WriteAllText(f, "clutter")
        Next
        Return files
    End Function

    ' Makes folder, with a file in it, that the test host cannot read (as root, tests/run.sh takes
    ' away root's right to read any folder).
    Private Sub Lock(ByVal folder As String)
        MakeFiles(folder & "/hidden.log")
        ' Runs only after the file is written, because afterwards the folder can no longer be
        ' entered.
        Process.Start("chmod", "000 """ & folder & """").WaitForExit()
        locked.Add(folder)
    End Sub

    Private Function Listed() As String
        ' Joins the log lines with LF so that one Assert.Contains call can search them all.
        Return String.Join(vbLf, form.lstLog.Items.Cast(Of String)())
    End Function

    Private Sub AssertListedAndGone(ByVal files As String())
        For Each f In files
            ' Form1 lists each file as its name followed by "   Size :", so this checks the name
            ' together with that suffix.
            Assert.Contains(Path.GetFileName(f) & "   Size :", Listed())
            Assert.False(File.Exists(f), f)
        Next
    End Sub

    ' One file or more for each category but the recycle bin, in the layout after XP, and a folder
    ' that cannot be read in the temp folder and in AppData\Local.
    Private Function OtherLayout() As Dictionary(Of String, String())
        ' The post-XP profile: Local and Roaming under Users\<user>\AppData.
        Dim local = drive & "Users/" & user & "/AppData/Local/"
        Dim roaming = drive & "Users/" & user & "/AppData/Roaming/Microsoft/"
        ' Left empty, but the clean needs it to exist: CleanWithoutTheProfileFolderDeletesNothing
        ' deletes it and nothing is cleaned.
        Directory.CreateDirectory(drive & "Documents and Settings/" & user)
        Lock(Path.GetTempPath() & id & "/locked")
        Lock(local & "locked")
        ' The keys are only labels for the categories. Tmp covers the drive's temp folder, this
        ' test's folder in the real temp path, and AppData\Local\Temp.
        Return New Dictionary(Of String, String()) From {
            {"Tmp", MakeFiles(drive & "temp/a.log", drive & "temp/sub/b.txt", drive & "temp/c.tmp", Path.GetTempPath() & id & "/d.txt", local & "Temp/e.tmp", local & "Temp/f.log")},
            {"App", MakeFiles(local & "Vendor/app.log", local & "Vendor/setuplog8.txt")},
            {"Down", MakeFiles(home & "/Downloads/" & id & "/setup.zip")},
            {"Rec", MakeFiles(roaming & "Windows/Recent/letter.lnk")},
            {"Off", MakeFiles(roaming & "Office/Recent/sheet.lnk")},
            {"Log", MakeFiles(drive & "Program Files/Tool/tool.log", drive & "Program Files/Tool/changelog.txt")},
            {"Web", MakeFiles(local & "Microsoft/Windows/Temporary Internet Files/page.htm")},
            {"Cook", MakeFiles(roaming & "Windows/Cookies/user@site.txt")}}
    End Function

    Private Function TrashFiles() As String()
        ' The trash under HOME keeps both files and info, plus a nested folder, so emptying must
        ' handle subfolders.
        Return MakeFiles(home & "/.local/share/Trash/files/old.doc", home & "/.local/share/Trash/files/folder/inner.doc", home & "/.local/share/Trash/info/old.doc.trashinfo")
    End Function

    Private Function Pictures(ByVal suffix As String) As PictureBox()
        ' The eight category pictures come in checkbox order, with the recycle bin last, so
        ' Take(8) leaves the bin out. IgnoreCase lets "PicWeb" and the "NS"/"NO" suffixes match
        ' however Form1 cases them.
        Return {"picTemp", "picApp", "picDown", "picRec", "picOff", "picLog", "PicWeb", "picCook", "picBin"}.Select(
            Function(name) CType(GetType(Form1).GetProperty(name & suffix, Hidden Or BindingFlags.IgnoreCase).GetValue(form), PictureBox)).ToArray()
    End Function

    <Fact>
    Public Sub StartOpensForm1AndLoadsIt()
        ' Run blocks until the main form closes. The timer catches that form after 100 ms, records
        ' it and closes it, which lets Run return.
        Dim app As New CleanMe.My.MyApplication()
        Dim seen As Form1 = Nothing
        Dim isDefault As Boolean
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       seen = CType(app.OpenForms(0), Form1)
                                       isDefault = seen Is Form1.DefInstance
                                       seen.Close()
                                   End Sub
            timer.Start()
            app.Run(New String() {})
        End Using
        Assert.True(isDefault)
        Assert.Equal(user, CleanMe.My.MySettings.Default.Name)
        Assert.Equal("C:\", GetType(Form1).GetField("Drive", Hidden).GetValue(seen))
        ' Drive "C:\" followed by "\Program Files\" gives the doubled backslash.
        Assert.Equal("C:\\Program Files\", GetType(Form1).GetField("Path", Hidden).GetValue(seen))
    End Sub

    <Fact>
    Public Sub CleanAllChecksAndClearsTheNineCategories()
        LoadForm()
        Dim boxes = {form.clnTmp, form.clnApp, form.clnDownload, form.clnRecent, form.clnOffice, form.clnLogs, form.clnWeb, form.clnCook, form.clnBin}
        form.clnAll.Checked = True
        Assert.All(boxes, Sub(box) Assert.True(box.Checked))
        form.clnAll.Checked = False
        Assert.All(boxes, Sub(box) Assert.False(box.Checked))
    End Sub

    <Fact>
    Public Sub CleanDeletesAndListsTheCheckedCategoriesAndKeepsTheOthers()
        Dim layout = OtherLayout()
        ' An upper bound of 1048575 makes 1,048,576 bytes, which is 1 MB. Every other file holds
        ' seven bytes, so the total shown is "1 MB".
        File.WriteAllBytes(layout("Down")(0), New Byte(1048575) {})
        Dim trash = TrashFiles()
        LoadForm()
        form.clnAll.Checked = True
        ' The bin is left unchecked, so its NS picture shows and the trash files stay.
        form.clnBin.Checked = False
        Answer(AddressOf form.cmdClean.PerformClick)

        For Each files In layout.Values
            AssertListedAndGone(files)
        Next
        Assert.All(Pictures("").Take(8), Sub(p) Assert.True(p.Visible))
        Assert.True(form.picBinNS.Visible)
        Assert.False(form.picBin.Visible)
        Assert.All(trash, Sub(f) Assert.True(File.Exists(f)))
        ' Only the completion message appears, and it appears once.
        Assert.Equal({"Clean Compleet"}, messages)
        Assert.Equal("1 MB is deleted", form.lblDone.Text)

        ' A second clean counts its own files alone.
        File.WriteAllBytes(home & "/Downloads/" & id & "/again.zip", New Byte(1048575) {})
        Answer(AddressOf form.cmdClean.PerformClick)
        Assert.Equal("1 MB is deleted", form.lblDone.Text)
    End Sub

    <Fact>
    Public Sub CleanWithNothingCheckedWarnsAndDeletesNothing()
        Dim layout = OtherLayout()
        LoadForm()
        Answer(AddressOf form.cmdClean.PerformClick)

        ' With nothing checked, the warning comes first and the completion message still follows.
        ' Every category then shows its NS picture.
        Assert.Equal({"No Task was Selected", "Clean Compleet"}, messages)
        Assert.All(Pictures("NS"), Sub(p) Assert.True(p.Visible))
        Assert.All(layout.Values.SelectMany(Function(f) f), Sub(f) Assert.True(File.Exists(f)))
    End Sub

    <Fact>
    Public Sub CleanWithoutTheProfileFolderDeletesNothing()
        Dim layout = OtherLayout()
        ' Leaves every category file in place while removing the profile folder that the clean
        ' requires.
        Directory.Delete(drive & "Documents and Settings/" & user)
        LoadForm()
        form.clnAll.Checked = True
        Answer(AddressOf form.cmdClean.PerformClick)

        Assert.Empty(messages)
        Assert.Empty(form.lstLog.Items)
        Assert.All(layout.Values.SelectMany(Function(f) f), Sub(f) Assert.True(File.Exists(f)))
        ' No message box and no listed line appear, yet the done label is still shown.
        Assert.True(form.lblDone.Visible)
    End Sub

    <Fact>
    Public Sub CleanThatThrowsShowsEveryFailedPicture()
        ' Clean Logs searches Program Files without checking that it exists.
        Directory.CreateDirectory(drive & "Documents and Settings/" & user)
        LoadForm()
        form.clnLogs.Checked = True
        Answer(AddressOf form.cmdClean.PerformClick)

        Assert.Equal({"Clean Failed"}, messages)
        Assert.All(Pictures("NO"), Sub(p) Assert.True(p.Visible))
        Assert.All(Pictures("NS"), Sub(p) Assert.False(p.Visible))
    End Sub

    <Fact>
    Public Sub EmptyRecycleBinEmptiesTheTrash()
        Dim trash = TrashFiles()
        Directory.CreateDirectory(drive & "Documents and Settings/" & user)
        LoadForm()
        form.clnBin.Checked = True
        Answer(AddressOf form.cmdClean.PerformClick)

        Assert.All(trash, Sub(f) Assert.False(File.Exists(f)))
        ' The files folder itself remains, but empty.
        Assert.Empty(Directory.GetFileSystemEntries(home & "/.local/share/Trash/files"))
        Assert.True(form.picBin.Visible)
    End Sub

    <Fact>
    Public Sub ScanListsWhatCleanDeletesAndDeletesNothing()
        ' ScanOther has no block for temporary Internet files.
        Dim files = OtherLayout().Where(Function(c) c.Key <> "Web").SelectMany(Function(c) c.Value).ToArray()
        LoadForm()
        Answer(AddressOf form.cmdScan.PerformClick)
        ' A second scan must give the same total, so scan totals do not add up across runs.
        Dim total = form.lblDone.Text
        Answer(AddressOf form.cmdScan.PerformClick)

        For Each f In files
            Assert.Contains(Path.GetFileName(f) & "   Size :", Listed())
            Assert.True(File.Exists(f), f)
        Next
        ' Local\Temp lies in AppData\Local, which is scanned too: its log counts once.
        Assert.Single(form.lstLog.Items.Cast(Of String)(), Function(line) line.Contains("f.log   Size :"))
        Assert.EndsWith(" can be deleted", form.lblDone.Text)
        Assert.Equal(total, form.lblDone.Text)
        Assert.True(form.cmdLog.Visible)
    End Sub

    <Fact>
    Public Sub SaveLogWritesTheListedLines()
        MakeFiles(home & "/Downloads/" & id & "/movie.avi")
        LoadForm()
        Answer(AddressOf form.cmdScan.PerformClick)
        ' Keeps the whole listed line, size included, to find it in the saved file.
        Dim line = form.lstLog.Items.Cast(Of String)().Single(Function(s) s.Contains("movie.avi"))
        Answer(AddressOf form.cmdLog.PerformClick)

        Assert.Contains(line, File.ReadAllText(home & "/CleanMe Log.txt"))
        ' The message shows the path with a backslash, while the file is read through HOME with a
        ' forward slash.
        Assert.Equal({"Log saved to " & home & "\CleanMe Log.txt"}, messages)
    End Sub

    ' The XP layout: Documents and Settings, WINDOWS and All Users' Application Data, and a folder
    ' that cannot be read in the temp folder.
    Private Function XpFiles() As String()
        ' The XP layout keeps the profile under Documents and Settings and system logs under
        ' WINDOWS.
        Lock(Path.GetTempPath() & id & "/locked")
        Dim profile = drive & "Documents and Settings/" & user & "/"
        Dim appData = drive & "Documents and Settings/All Users/Application Data/"
        ' Covers every XP category: WINDOWS logs and TEMP, All Users' Application Data (.log,
        ' .tmp, names ending in log.txt, Flash .sol), Downloads, Recent, Office Recent, Program
        ' Files logs, Temporary Internet Files and Cookies.
        Return MakeFiles(drive & "WINDOWS/setupapi.log", drive & "WINDOWS/Debug/UserMode/userenv.log",
            drive & "WINDOWS/System32/wbem/Logs/wbemess.log", drive & "WINDOWS/TEMP/setup.log", drive & "WINDOWS/TEMP/installlog.txt",
            Path.GetTempPath() & id & "/xp.log", appData & "Vendor/a.log", appData & "Vendor/b.tmp", appData & "Vendor/clog.txt",
            appData & "Macromedia/Flash Player/site.sol", home & "/Downloads/" & id & "/xp.zip", profile & "Recent/report.lnk",
            profile & "Application Data/Microsoft/Office/Recent/budget.lnk", drive & "Program Files/Tool/xptool.log",
            profile & "Local Settings/Temporary Internet Files/Content.IE5/X1/page.htm", profile & "Cookies/user@site.txt")
    End Function

    <Fact>
    Public Sub ScanOnXpListsWhatCleanDeletesAndDeletesNothing()
        Dim files = XpFiles()
        LoadForm()
        ' Calls Scan directly instead of through the button, then checks that the progress bar
        ' ends at 100.
        Invoke("Scan")

        For Each f In files
            Assert.Contains(Path.GetFileName(f) & "   Size :", Listed())
            Assert.True(File.Exists(f), f)
        Next
        Assert.Equal(100, form.progBar.Value)
    End Sub

    <Fact>
    Public Sub CleanOnXpDeletesEveryCategory()
        Dim files = XpFiles()
        Dim trash = TrashFiles()
        LoadForm()
        form.clnAll.Checked = True
        ' Calls Clean directly. All nine pictures, including the bin, must then be visible, and
        ' the trash must be emptied.
        Invoke("Clean")

        AssertListedAndGone(files)
        Assert.All(trash, Sub(f) Assert.False(File.Exists(f)))
        Assert.All(Pictures(""), Sub(p) Assert.True(p.Visible))
        Assert.Equal({"Clean Compleet"}, messages)
    End Sub
End Class
