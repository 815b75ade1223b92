''' <summary>
''' Covers the CSV lists in csvV2 that hold backup rows: loading at start, switching lists, creating
''' lists, adding and deleting rows, checking all rows, resizing, and a malformed line. Each line
''' holds eight #-separated fields, with the source first and the target second, as Line builds it
''' with none fillers. The tests read the ListView through List, the rewritten file, the count in
''' DirectorySave_Lbl and bakUP.log, while Dialogs answers message boxes and folder dialogs in queue
''' order.
''' </summary>
Public Class CsvListTests
    <Fact>
    Public Sub StartOpensTheFirstListWithDiskTimesAndTheComboSwitchesLists()
        Clean()
        Dim photos = Folder("photos"), music = Folder("music")
        WriteCsv("Work.csv", Line(music))
        ' Home.csv is opened at start even though Work.csv was written first, and its rows come
        ' back sorted by source, music before photos.
        WriteCsv("Home.csv", Line(photos), Line(music))
        Using d As New Dialogs(), f = Open()
            Assert.Equal("Home.csv", f.CSV_Cbx.Text)
            Assert.Equal({music, photos}, Rows(f))
            Assert.Equal("Backup Directories [ 2 ]", f.DirectorySave_Lbl.Text)
            Dim row = List(f).Items(1)
            ' Sub-items 2 and 3 show the creation and last-access times read from disk, formatted
            ' by ToString, rather than the none values in the file.
            Assert.Equal(Directory.GetCreationTime(photos).ToString(), row.SubItems(2).Text)
            Assert.Equal(Directory.GetLastAccessTime(photos).ToString(), row.SubItems(3).Text)
            ' Changing SelectedIndex alone reloads the rows and the count label.
            f.CSV_Cbx.SelectedIndex = 1
            Assert.Equal({music}, Rows(f))
            Assert.Equal("Backup Directories [ 1 ]", f.DirectorySave_Lbl.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CreateCsvMakesAndSelectsTheListAndRefusesAnEmptyOrTakenName()
        Clean()
        Using d As New Dialogs(), f = Open()
            ' The combo is still empty here, so this click is refused with Choose a name First!.
            f.CreateCSV_Mnu.PerformClick()
            f.CSV_Cbx.Text = "Work"
            f.CreateCSV_Mnu.PerformClick()
            ' The .csv extension is added to the typed name, and the new empty list becomes the
            ' selected one.
            Assert.True(File.Exists(Dir + "csvV2/Work.csv"))
            Assert.Equal("Work.csv", f.CSV_Cbx.Text)
            Assert.Empty(Rows(f))
            ' The same name now collides with Work.csv, so the third click is refused.
            f.CSV_Cbx.Text = "Work"
            f.CreateCSV_Mnu.PerformClick()
            Assert.Equal({"Choose a name First!", "CSV file are created.", "CSV file exist, choose another name!"}, d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub AddDirectorySavesTheChosenFoldersAsANewRow()
        Clean()
        Dim photos = Folder("photos"), bak = Folder("bak")
        WriteCsv("Home.csv")
        ' The two folder dialogs are answered in order: first the source photos, then the target
        ' bak.
        Using d As New Dialogs(photos, bak), f = Open()
            f.Add_Backup_Directory_Btn.PerformClick()
            Assert.Equal({photos}, Rows(f))
            Assert.Equal(bak, List(f).Items(0).SubItems(1).Text)
            ' The new row is the source and target followed by six none fields, the same shape as
            ' Line.
            Assert.Equal({photos + "#" + bak + "#none#none#none#none#none#none"}, File.ReadAllLines(Dir + "csvV2/Home.csv"))
            Assert.Contains("Add Directory -- " + photos + " Save to " + bak, ReadFile("bakUP.log"))
        End Using
    End Sub

    <Fact>
    Public Sub AddDirectoryWithNoListAsksForOne()
        Clean()
        Using d As New Dialogs(), f = Open()
            f.Add_Backup_Directory_Btn.PerformClick()
            ' The only text seen is the refusal, because no CSV list exists after Clean.
            Assert.Equal({"Select or Create CSV first!"}, d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteDirectoryRemovesTheSelectedRowAndSavesTheRestSortedBySource()
        Clean()
        WriteCsv("Home.csv", Line(Work + "c"), Line(Work + "a"), Line(Work + "b"))
        ' OK answers the first refusal, and Yes confirms the delete.
        Using d As New Dialogs("OK", "Yes"), f = Open()
            f.Del_Directory_Btn.PerformClick()
            ' Rows show in the sorted order a, b, c, so index 1 is b even though the file listed c
            ' first.
            Pick(f, 1)
            f.Del_Directory_Btn.PerformClick()
            Assert.Equal({"Select Directory first!", "Are you sure that you would like to delete directory ?" + vbNewLine + "[ " + Work + "b ]"}, d.Seen)
            Assert.Equal({Work + "a", Work + "c"}, Rows(f))
            ' The file is rewritten from the remaining rows, so a and c replace the original order
            ' that started with c.
            Assert.Equal({Work + "a", Work + "c"}, File.ReadAllLines(Dir + "csvV2/Home.csv").Select(Function(l) l.Split("#"c)(0)))
            Assert.Contains("Delete directory -- " + Work + "b", ReadFile("bakUP.log"))
        End Using
    End Sub

    <Fact>
    Public Sub ALogThatCannotBeWrittenIsReportedWithoutEndlessRetriesAndTheDeleteGoesOn()
        Clean()
        ' A directory under the log's name makes every write to bakUP.log fail.
        Directory.CreateDirectory(Dir + "bakUP.log")
        Try
            WriteCsv("Home.csv", Line(Work + "a"), Line(Work + "b"))
            Using d As New Dialogs("Yes"), f = Open()
                Pick(f, 0)
                f.Del_Directory_Btn.PerformClick()
                ' Exactly two Log_Log error blocks show that the failure is reported a bounded
                ' number of times; splitting on the marker gives one more piece than there are
                ' occurrences.
                Assert.Equal(2, ReadFile("errorFile.log").Split({"Error section [ Log_Log ]"}, StringSplitOptions.None).Length - 1)
                Assert.Equal({Work + "b"}, File.ReadAllLines(Dir + "csvV2/Home.csv").Select(Function(l) l.Split("#"c)(0)))
            End Using
        Finally
            ' Clean deletes bakUP.log with File.Delete, which cannot remove a directory, so the
            ' folder is removed here even when an assertion throws.
            Directory.Delete(Dir + "bakUP.log")
        End Try
    End Sub

    <Fact>
    Public Sub CheckAllAndUncheckAll()
        Clean()
        WriteCsv("Home.csv", Line(Work + "a"), Line(Work + "b"))
        Using d As New Dialogs(), f = Open()
            ' Raise calls the protected OnClick, the same method a mouse click reaches.
            Raise(f.CheckAll_Btn, "OnClick")
            Assert.All(List(f).Items.Cast(Of ListViewItem)(), Sub(i) Assert.True(i.Checked))
            Raise(f.UnCheckAll_Btn, "OnClick")
            Assert.All(List(f).Items.Cast(Of ListViewItem)(), Sub(i) Assert.False(i.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub ResizingTheWindowResizesTheList()
        Clean()
        WriteCsv("Home.csv", Line(Work + "a"))
        Using d As New Dialogs(), f = Open()
            f.Size = New Size(900, 600)
            ' At 900 by 600 the list is expected at x 0, y 20, as wide as the form and 478 high.
            Assert.Equal(New Rectangle(0, 20, 900, 478), List(f).Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ALineWithFewerThanEightFieldsAbandonsTheLoad()
        Clean()
        ' This line has only three fields instead of eight.
        WriteCsv("Home.csv", Work + "a#" + Work + "bak#none")
        Using d As New Dialogs(), f = Open()
            ' No ListView is left on the form, and every message shown is the generic error text.
            Assert.Null(List(f))
            Assert.Contains("Error section [ Load_Lst ]", ReadFile("errorFile.log"))
            Assert.All(d.Seen, Sub(m) Assert.StartsWith("Error! The program will continue.", m))
        End Using
    End Sub
End Class
