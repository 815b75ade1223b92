''' <summary>
''' Exercises menu items that need a selected row or an existing file. Most items are clicked once
''' with nothing to act on and again after Pick, and the message texts recorded by Dialogs are
''' compared in order. The log tests check which of bakUP.log and errorFile.log each delete item
''' removes.
''' </summary>
Public Class MenuTests
    Private Const SelectFirst = "Select Directory first!"

    <Fact>
    Public Sub ContentsAsksForARowThenReportsAMissingArchive()
        Clean()
        ' The row's format field is .zip, so Contents looks in the target for the source's last
        ' folder name with that extension.
        WriteCsv("Home.csv", Line(Work + "data\photos", ".zip"))
        Using d As New Dialogs(), f = Open()
            f.Contents_Mnu.PerformClick()
            Pick(f, 0)
            f.Contents_Mnu.PerformClick()
            Assert.Equal({SelectFirst, "File " + Work + "bak\photos.zip Not exist, or storage disk not connected!"}, d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub OpenDirectoriesAskForARowThenReportAMissingFolder()
        Clean()
        WriteCsv("Home.csv", Line(Work + "gone\a"))
        Using d As New Dialogs(), f = Open()
            f.Opn_Select_Dir_Mnu.PerformClick()
            f.Opn_Bckp_Dir_Mnu.PerformClick()
            Pick(f, 0)
            ' Neither the source nor the target exists, so both items report the same
            ' missing-folder text.
            f.Opn_Select_Dir_Mnu.PerformClick()
            f.Opn_Bckp_Dir_Mnu.PerformClick()
            Dim missing = "Directory not Exist, connect storage!"
            Assert.Equal({SelectFirst, SelectFirst, missing, missing}, d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub OpenLogsWithNoFileSaySo()
        Clean()
        Using d As New Dialogs(), f = Open()
            f.Opn_Log_Mnu.PerformClick()
            f.Opn_Error_File_Mnu.PerformClick()
            Assert.Equal({"No log file!", "No error log file!"}, d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteLogsRemoveEachItsOwnFileAfterYes()
        Clean()
        Using d As New Dialogs("Yes", "Yes", "Yes"), f = Open()
            ' The logs are written after Open, so both files exist when the delete items run.
            File.WriteAllText(Dir + "bakUP.log", "log")
            File.WriteAllText(Dir + "errorFile.log", "error")
            f.DeleteLog_Mnu.PerformClick()
            ' DeleteLog_Mnu removes only bakUP.log; errorFile.log stays until its own item is
            ' used.
            Assert.Equal({False, True}, {File.Exists(Dir + "bakUP.log"), File.Exists(Dir + "errorFile.log")})
            f.DeleteError_File_Mnu.PerformClick()
            Assert.False(File.Exists(Dir + "errorFile.log"))
            f.DeleteLog_Mnu.PerformClick()
            ' Once the file is gone, the same item answers with No log file!.
            Assert.Equal("No log file!", d.Seen.Last())
        End Using
    End Sub

    <Fact>
    Public Sub CreditsShowsItsMessage()
        Clean()
        Using d As New Dialogs(), f = Open()
            f.Credits_Mnu.PerformClick()
            Assert.Equal({"BackUP use 7zip by Igor Pavlov for compression, more informations https://www.7-zip.org/"}, d.Seen)
        End Using
    End Sub
End Class
