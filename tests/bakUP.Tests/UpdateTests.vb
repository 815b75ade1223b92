''' <summary>
''' Drives the update check against the local server in Ui, which answers with the shared Version
''' field, and against a port with no listener.
''' </summary>
Public Class UpdateTests
    <Fact>
    Public Sub MenuUpdateSaysNoUpdateForTheSameVersionAndOffersTheDownloadForAnother()
        Clean()
        ' OK answers the no-update notice, and No declines the download, so the form stays open.
        Using d As New Dialogs("OK", "No"), f = Open()
            f.Update_Mnu.PerformClick()
            PumpUntil(Function() d.Seen.Count = 1)
            ' The server now answers 16 until Version is reset below for later tests.
            Version = "16"
            f.Update_Mnu.PerformClick()
            PumpUntil(Function() d.Seen.Count = 2)
            Version = "15"
            Assert.Equal({"No update available.", "Update For BakUP available, download now ?"}, d.Seen)
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AnAddressThatCannotBeReachedWritesTheErrorBlock()
        Clean()
        ' Nothing listens on loopback port 1, so the check made during Load fails and writes the
        ' VerifyUPDT error block.
        Using d As New Dialogs(), f = Open("http://127.0.0.1:1/updt_bakup.html")
            PumpUntil(Function() d.Seen.Count = 1)
            Assert.StartsWith("Error! The program will continue.", d.Seen(0))
            Assert.Contains("Error section [ VerifyUPDT ]", ReadFile("errorFile.log"))
        End Using
    End Sub
End Class
