''' <summary>
''' Drives the backup buttons of Main_Frm against folders made under Work. Each form test runs
''' Clean, writes a list with WriteCsv and Line, and opens the form through Open. It then clicks
''' buttons while a Dialogs instance answers and records every message box. Results are read from
''' the texts Dialogs saw, from bakUP.log and errorFile.log through ReadFile, from Settings, and
''' from the rewritten CSV. The two size tests call the form's helpers directly on a Main_Frm made
''' with New and never shown.
''' </summary>
Public Class BackupTests
    ''' <summary>
    ''' A missing source folder is expected to produce this text followed by NotSaved, in that
    ''' order.
    ''' </summary>
    Private Const Missing = "Directory not Exist, connect storage!"
    Private Const NotSaved = "Some directories have not been saved, see the log file!"

    <Fact>
    Public Sub StartAllTriesCheckedRowsReportsAMissingFolderThenSavesTheDateAndClearsTheFlag()
        Clean()
        ' Clean removed Work, so neither source exists and no bak folder exists either; only row 0
        ' gets checked below.
        WriteCsv("Home.csv", Line(Work + "gone\a"), Line(Work + "gone\b"))
        Using d As New Dialogs(), f = Open()
            List(f).Items(0).Checked = True
            f.Start_Bckp_Btn.PerformClick()
            ' The messages are awaited by pumping the message loop until two are seen; if they
            ' never come, PumpUntil stops after 20 seconds and the assertion fails.
            PumpUntil(Function() d.Seen.Count = 2)
            Assert.Equal({Missing, NotSaved}, d.Seen)
            Dim log = ReadFile("bakUP.log")
            Assert.Contains("! Directory not Exist -- " + Work + "bak -- Backup Directory -- " + Work + "gone\a", log)
            ' Row 1 was never checked, so nothing about it may reach the log.
            Assert.DoesNotContain("gone\b", log)
            ' The last-backup date is stamped even though the checked row failed, and the same
            ' text is stored in Date_Backp_Set.
            Assert.StartsWith("Last Backup : ", f.Date_Backp_Lbl.Text)
            Assert.Equal(f.Date_Backp_Lbl.Text, Settings.Date_Backp_Set)
            ' The second click must end with the success text as the third message, not with the
            ' missing-folder pair again.
            f.Start_Bckp_Btn.PerformClick()
            PumpUntil(Function() d.Seen.Count = 3)
            Assert.Equal("Backup succesful.", d.Seen(2))
        End Using
    End Sub

    <Fact>
    Public Sub StartBackupAsksForARowThenTriesTheSelectedRowEvenUnchecked()
        Clean()
        Using d As New Dialogs(), f = Open()
            ' With no CSV list open there is no row to act on, so the click is refused.
            f.StartOne_Bckp_Btn.PerformClick()
            Assert.Equal({"Select Directory first!"}, d.Seen)
        End Using
        WriteCsv("Home.csv", Line(Work + "gone\a"))
        Using d As New Dialogs(), f = Open()
            ' The first click on the loaded list still has no selected row; Pick then selects row
            ' 0 without checking it, and the next click processes it anyway.
            f.StartOne_Bckp_Btn.PerformClick()
            Pick(f, 0)
            f.StartOne_Bckp_Btn.PerformClick()
            Assert.Equal({"Select Directory first!", Missing, NotSaved}, d.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' The batch file is written before the Windows shell is asked to run it; here that hand-off
    ''' fails, so the file stays to be read.
    ''' </summary>
    <Fact>
    Public Sub FormatAndPauseShapeTheBatchFile()
        Clean()
        Dim photos = Folder("data\photos")
        ' The target folder exists, so the run gets past the missing-folder test and writes
        ' startcmd.bat.
        Folder("bak")
        WriteCsv("Home.csv", Line(photos))
        Using d As New Dialogs(), f = Open()
            Pick(f, 0)
            ' Setting the combo text alone switches Format_Txt to the matching extension: -t7z
            ' gives .7z, and -tzip gives .zip.
            f.Format_Cbx.Text = "-t7z"
            ' The menu item toggles: one click reads Pause On and ends the batch with pause, and
            ' the next click reads Pause Off and ends it with exit.
            f.PauseOnOff_Mnu.PerformClick()
            Assert.Equal({".7z", "Pause On"}, {f.Format_Txt.Text, f.PauseOnOff_Mnu.Text})
            f.StartOne_Bckp_Btn.PerformClick()
            ' The archive is named after the source's last folder plus the extension, inside the
            ' target: photos becomes bak\photos.7z, followed by the -mx9 -mtc=on switches.
            Assert.Equal({"@echo off", "7za.exe u -t7z """ + Work + "bak\photos.7z"" """ + photos + """ -mx9 -mtc=on", "pause"}, File.ReadAllLines(Dir + "startcmd.bat"))
            ' The file is removed so that the second run's batch is read on its own.
            File.Delete(Dir + "startcmd.bat")
            Pick(f, 0)
            f.Format_Cbx.Text = "-tzip"
            f.PauseOnOff_Mnu.PerformClick()
            Assert.Equal({".zip", "Pause Off"}, {f.Format_Txt.Text, f.PauseOnOff_Mnu.Text})
            f.StartOne_Bckp_Btn.PerformClick()
            ' Skip(1) drops the @echo off line already checked by the first run.
            Assert.Equal({"7za.exe u -tzip """ + Work + "bak\photos.zip"" """ + photos + """ -mx9 -mtc=on", "exit"}, File.ReadAllLines(Dir + "startcmd.bat").Skip(1))
        End Using
    End Sub

    ''' <summary>
    ''' A shell script already in startcmd.bat stands in for a failing 7za: the batch lines are
    ''' appended after its "exit 2", and here the shell runs it.
    ''' </summary>
    <Fact>
    Public Sub AFailedArchiverRunIsReportedAndLeavesTheRowUndated()
        Clean()
        Dim photos = Folder("data\photos")
        Folder("bak")
        WriteCsv("Home.csv", Line(photos))
        ' A script with a shebang stands in for the batch, and vbLf line ends keep it readable by
        ' the shell.
        File.WriteAllText(Dir + "startcmd.bat", "#!/bin/sh" + vbLf + "exit 2" + vbLf)
        ' WaitForExit makes sure the execute bit is set before the form can try to run the file.
        Process.Start("chmod", "+x " + Dir + "startcmd.bat").WaitForExit()
        Using d As New Dialogs(), f = Open()
            Pick(f, 0)
            f.StartOne_Bckp_Btn.PerformClick()
            ' The batch file is expected to be removed even after a failed run.
            Assert.False(File.Exists(Dir + "startcmd.bat"))
            Assert.Equal(NotSaved, d.Seen.Last())
            Assert.Contains("7za exit code 2", ReadFile("errorFile.log"))
            ' Splitting on # gives the eight fields, and index 4 still holds the none that Line
            ' wrote.
            Assert.Equal("none", File.ReadAllText(Dir + "csvV2/Home.csv").Split("#"c)(4))
        End Using
    End Sub

    <Fact>
    Public Sub GetSizeNameAtItsBounds()
        Using f As New bakUP.Main_Frm()
            ' Counts of 0 and 1 are singular octet.
            Assert.Equal("0 octet", f.GetSizeName(0))
            Assert.Equal("1 octet", f.GetSizeName(1))
            ' Exactly 1024 stays in octets, so the switch to Ko happens only above 1024.
            Assert.Equal("1024 octets", f.GetSizeName(1024))
            ' 1536 / 1024 = 1.5 Ko.
            Assert.Equal("1.5 Ko", f.GetSizeName(1536))
            ' 5000000 / 1048576 = 4.7683..., shown to three decimals as 4.768 Mo.
            Assert.Equal("4.768 Mo", f.GetSizeName(5000000))
            ' A negative size gives an empty string, not a number.
            Assert.Equal("", f.GetSizeName(-1))
        End Using
    End Sub

    <Fact>
    Public Sub DirSizeAddsNestedFolders()
        Clean()
        ' That is 10 bytes at the top and 25 bytes two levels down; a total of 35 shows that every
        ' nested level is summed.
        File.WriteAllText(Folder("top") + "/a", New String("x"c, 10))
        File.WriteAllText(Folder("top/sub/deeper") + "/b", New String("x"c, 25))
        Using f As New bakUP.Main_Frm()
            Assert.Equal(35L, f.DirSize(New DirectoryInfo(Work + "top")))
        End Using
    End Sub
End Class
