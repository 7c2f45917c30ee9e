' Runs the form's cleanup: on load it prepares the install path and the current user name, and the
' Clean button resets the progress and log display before choosing a cleaning routine by operating
' system. Clean reads the checkboxes, runs each selected task inside the user's profile folder,
' and shows a done or not-selected picture for each task. The fields i and totalsize are zeroed
' before a run, and Clean reads i afterwards to report how much was deleted.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CheckStart runs before Path is built from Drive, so any work it does on Drive happens
        ' first.
        CheckStart()
        Path = Drive & "\Program Files\"
        ' Clean builds the profile folder path from this setting, so it always targets whoever is
        ' logged on.
        My.Settings.Name = Environment.UserName
    End Sub

    Private Sub ButtonClean(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClean.Click
        ' Clears the previous run's log, hides the result label and log button, and restarts the
        ' progress bar at zero so a repeated click starts fresh.
        picWait.Visible = True
        lstLog.Items.Clear()
        lblDone.Visible = False
        cmdLog.Visible = False
        progBar.Visible = True
        progBar.Value = 0
        ' The clean routines run afterwards, and Clean then turns i into the size shown in
        ' lblDone.
        i = 0
        totalsize = 0
        ' Only XP uses the "Documents and Settings" profile layout that Clean expects, so every
        ' other version goes to CleanOther. A clean routine that throws shows Fail's pictures.
        Try
            If My.Computer.Info.OSFullName.Contains("XP") Then
                Clean()
            Else
                CleanOther()
            End If
        Catch ex As Exception
            Fail()
        End Try
    End Sub

    ''' <summary>
    ''' Hides every status picture, reads the nine checkboxes, runs the chosen tasks in order when
    ''' the profile folder exists, and finally formats the deleted-size label.
    ''' </summary>
    Private Sub Clean()

        ' The done, not-selected and other status pictures all start hidden, so only pictures set
        ' during this run are visible.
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


        Dim doTemp, doApp, doCook As Boolean
        Dim doDown, doLogs, doRecent, doOffice, doBin, doWeb As Boolean

        If clnDownload.Checked = True Then
            doDown = True
        End If
        If clnApp.Checked = True Then
            doApp = True
        End If
        If clnCook.Checked = True Then
            doCook = True
        End If

        If clnTmp.Checked = True Then
            doTemp = True
        End If
        If clnRecent.Checked = True Then
            doRecent = True
        End If
        If clnOffice.Checked = True Then
            doOffice = True
        End If
        If clnWeb.Checked = True Then
            doWeb = True
        End If
        If clnLogs.Checked = True Then
            doLogs = True
        End If
        If clnBin.Checked = True Then
            doBin = True
        End If

        ' When no checkbox is ticked, the message box only warns. Execution continues and still
        ' reaches the final report.
        If Not doApp And Not doDown And Not doTemp And Not doRecent And Not doOffice And Not doLogs And Not doWeb And Not doBin And Not doCook Then
            MsgBox("No Task was Selected", MsgBoxStyle.Critical)
        End If

        ' If the user's profile folder is missing, no task runs. The progress bar is still hidden
        ' and the size label is still shown below.
        If My.Computer.FileSystem.DirectoryExists(Drive & "Documents and Settings\" _
                               & My.Settings.Name) Then

            ' Each task follows the same pattern: run its routine, advance the bar, and show its
            ' done picture, or else show its not-selected picture. The increments are 15, 10, 10,
            ' 10, 10, 20, 15 and 10, which add up to 100 when all eight file tasks are ticked.
            If clnTmp.Checked = True Then
                CleanTmp_Click()
                progBar.Increment(15)
                doTemp = True
                picTemp.Visible = True
            Else
                doTemp = False
                PicTempNS.Visible = True
            End If

            If clnApp.Checked = True Then
                CleanApp_Click()
                progBar.Increment(10)
                doApp = True
                picApp.Visible = True
            Else
                doTemp = False
                picAppNS.Visible = True
            End If

            If clnDownload.Checked = True Then
                CleanDownloads_Click()
                progBar.Increment(10)
                doDown = True
                picDown.Visible = True
            Else
                doDown = False
                PicDownNS.Visible = True
            End If

            If clnRecent.Checked = True Then
                CleanRecent_Click()
                progBar.Increment(10)
                doRecent = True
                picRec.Visible = True
            Else
                doRecent = False
                picRecNS.Visible = True
            End If

            If clnOffice.Checked = True Then
                CleanOffice_Click()
                progBar.Increment(10)
                doOffice = True
                picOff.Visible = True
            Else
                doOffice = False
                picOffNS.Visible = True
            End If

            If clnLogs.Checked = True Then
                CleanLogs_click()
                progBar.Increment(20)
                doLogs = True
                picLog.Visible = True
            Else
                doLogs = False
                picLogNS.Visible = True
            End If

            If clnWeb.Checked = True Then
                CleanWeb_Click()
                progBar.Increment(15)
                doWeb = True
                picWeb.Visible = True
            Else
                doWeb = False
                PicWebNS.Visible = True
            End If

            If clnCook.Checked = True Then
                ' Unlike the other tasks, the bar advances before the cookie routine runs.
                progBar.Increment(10)
                CleanCook_Click()
                doCook = True
                picCook.Visible = True
            Else
                doCook = False
                picCookNS.Visible = True
            End If

            If clnBin.Checked = True Then
                ' Empties the Recycle Bin through the shell API with the progress dialog
                ' suppressed, using DefInstance's window handle as the owner. This task adds
                ' nothing to the progress bar.
                SHEmptyRecycleBin(DefInstance.Handle.ToInt32, "", SHERB_NOPROGRESSUI)
                doBin = True
                picBin.Visible = True
            Else
                doWeb = False
                picBinNS.Visible = True
            End If


            MsgBox("Clean Compleet")

        End If
        ' Restores the idle layout and shows the result label and log button whether or not any
        ' task ran.
        progBar.Visible = False
        lblDone.Visible = True
        cmdLog.Visible = True
        picWait.Visible = False
        ' Chooses the unit by size. For example, 5,000 is above 1,024 but not above 1,048,576, and
        ' 5000 / 1024 ≈ 4.88, which CInt rounds to 5, giving "5 KB".
        If i > (1024 * 1024) Then
            i = CInt(i / 1024 / 1024)
            lblDone.Text = Math.Round(i, 2) & " MB is deleted"
        ElseIf i > 1024 Then
            i = CInt(i / 1024)
            lblDone.Text = Math.Round(i, 2) & " KB is deleted"
        Else
            lblDone.Text = Math.Round(i, 2) & " bytes is deleted"
        End If
    End Sub

End Class
