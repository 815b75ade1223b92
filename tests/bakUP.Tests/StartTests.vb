''' <summary>
''' Checks what Main_Frm does on start and close through the shared Settings: it restores size,
''' place and the last-backup label, creates csvV2, and stays silent when the update server answers
''' the same Version. Values are set before Open, so the new form starts from them, and closing is
''' expected to write them back.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartRestoresSizePlaceAndLastBackupCreatesCsvFolderAndSaysNothingWhenUpToDate()
        Clean()
        Settings.cnf_WithForm = 800 : Settings.cnf_HeightForm = 500
        Settings.cnf_XposForm = 40 : Settings.cnf_YposForm = 60
        Settings.Date_Backp_Set = "Last Backup : 01/02/2026 10:00:00"
        Using d As New Dialogs(), f = Open()
            Assert.Equal(New Size(800, 500), f.Size)
            Assert.Equal(New Point(40, 60), f.Location)
            Assert.Equal("Last Backup : 01/02/2026 10:00:00", f.Date_Backp_Lbl.Text)
            ' Clean removed csvV2, so it is recreated at start; with no CSV inside, no list is
            ' built.
            Assert.True(Directory.Exists(Dir + "csvV2"))
            Assert.Null(List(f))
            ' No dialog appears at all, because the local server answers with Version 15.
            Assert.Empty(d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesSizeAndPlaceAndTheNextStartRestoresThem()
        Clean()
        Using d As New Dialogs()
            Dim f = Open()
            f.Size = New Size(700, 450)
            f.Location = New Point(25, 35)
            f.Close()
            ' Reload rereads the stored settings, so the values checked are the ones written on
            ' closing.
            Settings.Reload()
            Assert.Equal({700, 450, 25, 35}, {Settings.cnf_WithForm, Settings.cnf_HeightForm, Settings.cnf_XposForm, Settings.cnf_YposForm})
            Using again = Open()
                Assert.Equal(New Rectangle(25, 35, 700, 450), again.Bounds)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HoverSwapsTheCheckImages()
        Clean()
        Using d As New Dialogs(), f = Open()
            For Each box In {f.CheckAll_Btn, f.UnCheckAll_Btn}
                For Each move In {"OnMouseEnter", "OnMouseLeave"}
                    Dim before = box.Image
                    Raise(box, move)
                    Assert.NotNull(box.Image)
                    ' Each hover event must put a different, non-null image on each of the two
                    ' buttons, in both directions.
                    Assert.NotSame(before, box.Image)
                Next
            Next
        End Using
    End Sub
End Class
