' Keeps named lists of source and destination folder pairs and archives each source into its
' destination with 7za. Each list is a '#'-separated file in the csvV2 folder under the startup
' path, and the chosen list is shown in a ListView that is rebuilt from scratch. Every edit is
' written out by Save_Dir_Save and read back by Load_Lst, so the file and the view stay in step. A
' full backup runs Start_Backup on a worker thread, which hands each row to Save_Directories on
' the UI thread through Invoke and then calls BckpCompleted. The VerifyBackupError and
' VerifyOneBckpStart flags carry state between those methods. Activity goes to bakUP.log through
' Log_Log and failures go to errorFile.log through AlertERROR.
Imports System.IO
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Http

Public Class Main_Frm
#Region "Variable"
    ''' <summary>
    ''' Only created and started here; nothing in this form joins, checks or stops the thread.
    ''' </summary>
    Public ThreadBackup As Thread                                   ' Import thread 
    ''' <summary>
    ''' Ends with a separator so file names can be appended directly; every log, batch and list path
    ''' in the form is built on it.
    ''' </summary>
    ReadOnly Dir_d As String = Application.StartupPath + "\"        ' Local Dir
    ReadOnly CSVdir As String = "csvV2"                             ' Sub dir for csv files
    ''' <summary>
    ''' Built in code by Load_Lst rather than placed on the form, and replaced with a new instance
    ''' on every reload, so no reference to an old instance stays valid after a reload; it is
    ''' Nothing until the first list file loads.
    ''' </summary>
    Dim backupList As ListView                                      ' Import Listview 
    ''' <summary>
    ''' Stays 0 until Load_Lst first adds backupList to the form, then stays 1; SizeChanged and
    ''' Load_Lst test it before touching backupList.
    ''' </summary>
    Dim handleCreateList As Integer = 0                             ' Hand event Listview
    ''' <summary>
    ''' Set by CreateCSV_Mnu_Click just before OpenCSVfile(1), which looks it up in the combo to
    ''' select the newly created file.
    ''' </summary>
    Dim CSVtempname As String = ""                                  ' Temp name csv file
    ''' <summary>
    ''' Filled by the first folder dialog and read by SelectDirectory when it builds the new row, so
    ''' the two dialogs must run in that order.
    ''' </summary>
    Dim SelectBackupValue As String = ""                            ' Backup Directory Select
    Dim SelectDirectoryValue As String = ""                         ' Backup Save Directory Select
    ''' <summary>
    ''' Set to 1 by Save_Directories for any row it skips or that fails; BckpCompleted reads it to
    ''' choose its message and then resets it to 0 for the next run.
    ''' </summary>
    Dim VerifyBackupError As Integer = 0                            ' Delete error No data
    ''' <summary>
    ''' When 1, Save_Directories ignores the row's checkbox; StartOne_Bckp_Btn_Click sets it around
    ''' a single call and clears it afterwards.
    ''' </summary>
    Dim VerifyOneBckpStart As Integer = 0                           ' Only one backup, possible
    Dim messageUPDT As String                                       ' message Update
    Dim messageUPDTerror As String                                  ' message Update error
    Dim mmessage As String                                          ' message
    Dim caption As String                                           ' caption
    Dim messageVerifUpdt As String                                  ' message no update
    ''' <summary>
    ''' Address whose response body VerifyUPDT downloads as the published version text.
    ''' </summary>
    ReadOnly updtOnlineFile As String = My.Settings.updtOnlineFile       ' Verify update
    ''' <summary>
    ''' Page that AnnonceUpdate opens when the user accepts an update.
    ''' </summary>
    ReadOnly WebPageUpdate As String = "https://www.software.example/?page_id=281"                         ' Actual app site
    ''' <summary>
    ''' Compared with the downloaded text as an exact, case-sensitive string, so any response other
    ''' than exactly this text, including added whitespace or a line break, is reported as an
    ''' update.
    ''' </summary>
    ReadOnly versionNow As String = "15"                                                                    ' Version Now
#End Region

#Region "Delegates"
    ''' <summary>
    ''' Signatures that match the UI methods the worker thread calls through Invoke, so those
    ''' methods run on the thread that owns the form's controls.
    ''' </summary>
    Public Delegate Sub Backup_Completed()
    Public Delegate Sub Log_Write(ByVal Log_Msg As String)
    Public Delegate Sub Save_Dir(ByVal listINDEX As Integer)
    Public Delegate Sub Sel_Lst(ByVal selectIndex As Integer)
    Public Delegate Sub Size_Dir(ByVal listINDEX As Integer, ByVal dirPath As String)
    Public Delegate Sub Size_File(ByVal listINDEX As Integer, ByVal filePath As String)
#End Region

#Region "MAIN FORM"
    ''' <summary>
    ''' Restores geometry before OpenCSVfile so the first ListView is sized from the restored Width
    ''' and Height. VerifyUPDT is an Async Sub, so it returns at its first Await and the rest of
    ''' Load runs while the download is still in progress.
    ''' </summary>
    Private Sub Main_Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load form, init variables
        VerifyUPDT("BakUP", 0)
        ConfFormSizeAxesOpen()
        ' The stored text already includes the "Last Backup : " prefix written by BckpCompleted,
        ' so it is shown exactly as saved.
        Date_Backp_Lbl.Text = My.Settings.Date_Backp_Set
        OpenCSVfile(0)
    End Sub

    ''' <summary>
    ''' Uses the same rectangle Load_Lst gives the ListView, so a resize and a reload place it
    ''' identically.
    ''' </summary>
    Private Sub Main_Frm_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
        ' adjust form size and Listview
        If handleCreateList = 1 Then
            backupList.Bounds = New System.Drawing.Rectangle(New System.Drawing.Point(0, 20), New System.Drawing.Size(Me.Width, Me.Height - 122))
        End If
    End Sub

    ''' <summary>
    ''' The saved values are read back by ConfFormSizeAxesOpen at the next start.
    ''' </summary>
    Private Sub Main_Frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' save form size and Listview
        ConfFormSizeAxesSave()
    End Sub
#End Region

#Region "LOAD CSV"
    ''' <summary>
    ''' stepValue 0 selects the first file in the folder and 1 selects the file named by
    ''' CSVtempname. When the folder is missing it is only created and nothing is listed. Every file
    ''' in the folder is offered, whatever its extension, in the order GetFiles returns them.
    ''' </summary>
    Private Sub OpenCSVfile(ByVal stepValue As Integer)
        ' Read csv file
        Try

            If Not Directory.Exists(Dir_d + CSVdir) Then    ' Verify and create dir csvV2
                Directory.CreateDirectory(Dir_d + CSVdir)
            Else

                Dim dir As DirectoryInfo = New DirectoryInfo(Dir_d + CSVdir)
                Dim files As FileInfo() = dir.GetFiles()
                CSV_Cbx.Items.Clear() ' CleanCSV_Cbx
                For Each csvFile As FileInfo In files ' Servral File in dir
                    CSV_Cbx.Items.Add(csvFile.Name)
                Next
                ' Setting SelectedIndex raises CSV_Cbx.TextChanged, which already calls Load_Lst,
                ' so the explicit Load_Lst call below rebuilds the same list a second time.
                Select Case stepValue ' Select action
                    Case 0
                        ' With no list files, the method leaves before Load_Lst and the form shows
                        ' no ListView.
                        If CSV_Cbx.Items.Count <> 0 Then    ' Condition no file
                            CSV_Cbx.SelectedIndex = 0
                        Else
                            Exit Sub ' Stop sub
                        End If
                    Case 1
                        ' FindString does a case-insensitive prefix match and returns the first
                        ' matching item, or -1 when there is none, which leaves the combo with no
                        ' selection.
                        Dim ind As Integer = CSV_Cbx.FindString(CSVtempname)
                        CSV_Cbx.SelectedIndex = ind
                End Select
                Load_Lst() ' Add List view
            End If
        Catch ex As Exception
            AlertERROR("OpenCSVfile", ex.Message)
            Log_Log("! Error -- OpenCSVfile -- Read error log")
        End Try
    End Sub
#End Region

#Region "BACKUP LIST"
    Private Sub Add_Backup_Directory_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Backup_Directory_Btn.Click
        ' Select directory for backup
        Try
            ' A name must be present because the new row is saved under CSV_Cbx.Text.
            If CSV_Cbx.Text <> "" Then ' Condition no file
                SelectBackup()          ' Start select backup directory 
            Else
                MsgBox("Select or Create CSV first!", vbInformation + vbOKOnly)
            End If
        Catch ex As Exception
            AlertERROR("Add_Backup_Directory_Btn_Click", ex.Message)
            Log_Log("! Error -- Add_Backup_Directory_Btn_Click -- Read error log")
        End Try

    End Sub

    Private Sub Del_Directory_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_Directory_Btn.Click
        ' Del directory of backup list
        Try
            If backupList.SelectedItems.Count = 0 Then
                MsgBox("Select Directory first!", vbInformation + vbOKOnly)
                Exit Sub
            End If
            ' MultiSelect is off, so the focused item named in the prompt is normally the single
            ' selected item that gets removed.
            Dim message As String = "Are you sure that you would like to delete directory ?" + vbNewLine + "[ " + backupList.FocusedItem.SubItems(0).Text + " ]"
            Dim caption As String = "Delete directory"
            Dim result = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Log_Log("Delete directory -- " + backupList.FocusedItem.SubItems(0).Text)
                backupList.Items.Remove(backupList.SelectedItems(0))
                ' Rewrites the list file without the removed row and reloads the view.
                Save_Dir_Save() ' save directory list
            End If
        Catch ex As Exception
            AlertERROR("Del_Directory_Btn_Click", ex.Message)
            Log_Log("! Error -- Del_Directory_Btn_Click -- Read error log")
        End Try
    End Sub

    Private Sub CheckAll_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAll_Btn.Click
        'Check all
        Try
            ' Checkbox state lives only in the current ListView; it is never written to the file
            ' and Load_Lst clears it, so each reload, including the one after a backup, unchecks
            ' every row.
            For i = 0 To backupList.Items.Count - 1
                backupList.Items(i).Checked = True
            Next
        Catch ex As Exception
            AlertERROR("CheckAll_Btn_Click", ex.Message)
            Log_Log("! Error -- CheckAll_Btn_Click -- Read error log")
        End Try
    End Sub

    Private Sub UnCheckAll_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnCheckAll_Btn.Click
        ' UnCheck all
        Try
            For i = 0 To backupList.Items.Count - 1
                backupList.Items(i).Checked = False
            Next
        Catch ex As Exception
            AlertERROR("UnCheckAll_Btn_Click", ex.Message)
            Log_Log("! Error -- UnCheckAll_Btn_Click -- Read error log")
        End Try
    End Sub

#End Region

#Region "Backup"
    Private Sub Start_Bckp_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Bckp_Btn.Click
        ' Start backup button event
        Try
            ' An empty list starts no thread, so no completion message or date stamp is produced.
            If backupList.Items.Count = 0 Then Exit Sub ' List empty

            Log_Log("Start backup")

            ' start thread backup
            ThreadBackup = New System.Threading.Thread(AddressOf Start_Backup)
            ' The click returns at once; Start_Backup does the work and reports through
            ' BckpCompleted.
            ThreadBackup.Start()


        Catch ex As Exception
            AlertERROR("Start_Bckp_Btn_Click", ex.Message)
            Log_Log("! Error -- Start_Bckp_Btn_Click -- Read error log")
        End Try
    End Sub

    Private Sub StartOne_Bckp_Btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StartOne_Bckp_Btn.Click
        ' Start one backup selected
        If backupList Is Nothing OrElse backupList.SelectedItems.Count = 0 Then
            MsgBox("Select Directory first!", vbInformation + vbOKOnly)
            Exit Sub
        Else
            ' Runs entirely on the UI thread: one row is archived whether or not it is checked,
            ' then the normal completion step stamps the date, saves and reloads, and the flag is
            ' cleared so the next full backup honours the checkboxes again.
            VerifyOneBckpStart = 1 ' VerifyOneBckpStart = 1 backup easy, VerifyOneBckpStart = 0 backup and select
            Save_Directories(backupList.SelectedIndices(0))
            BckpCompleted()
            VerifyOneBckpStart = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Invoke waits for each call to finish, so rows are highlighted and
    ''' archived one at a time in the ListView's current sorted order, and the UI thread stays busy
    ''' while each 7za run lasts. Save_Directories catches its own errors, so one failed row does
    ''' not stop the loop, and BckpCompleted runs once at the end.
    ''' </summary>
    Private Sub Start_Backup()
        ' Start Backup with tread
        Try
            For i As Integer = 0 To backupList.Items.Count - 1
                Invoke(New Sel_Lst(AddressOf Select_List), i) ' Mark in green selected backup
                Invoke(New Save_Dir(AddressOf Save_Directories), i) ' backup
            Next
            Invoke(New Backup_Completed(AddressOf BckpCompleted)) ' Save date backup completed
        Catch ex As Exception
            AlertERROR("Start_Backup", ex.Message)
            Log_Log("! Error -- Start_Backup -- Read error log")
        End Try
    End Sub

    ''' <summary>
    ''' Archives one row. Column 0 is the source folder, column 1 the destination folder, and column
    ''' 7 receives the archive extension used. Results are written only to the ListView here;
    ''' BckpCompleted later persists them with Save_Dir_Save.
    ''' </summary>
    Private Sub Save_Directories(ByVal listINDEX As Integer)
        ' Save Directories with Listview listINDEX
        Try
            ' Unchecked rows are silently passed over in a full run and do not set the error flag.
            If backupList.Items(listINDEX).Checked Or VerifyOneBckpStart = 1 Then  ' Verify checked directory
                ' Both the source and the destination must exist; otherwise the row is logged, the
                ' user is warned with a modal box, and the error flag is set.
                If Not Directory.Exists(backupList.Items(listINDEX).SubItems(0).Text) Or Not Directory.Exists(backupList.Items(listINDEX).SubItems(1).Text) Then
                    ' Condition backup
                    Log_Log("! Directory not Exist -- " + backupList.Items(listINDEX).SubItems(1).Text + " -- Backup Directory -- " + backupList.Items(listINDEX).SubItems(0).Text) ' Log add dir not exist
                    MsgBox("Directory not Exist, connect storage!", vbExclamation + vbOKOnly) ' message dir not exist
                    VerifyBackupError = 1 ' flag backup error
                Else
                    Dim inputDir As String = backupList.Items(listINDEX).SubItems(0).Text                              ' Local dir for backup
                    ' Keeps the leading backslash: for "D:\Data\Photos", LastIndexOf gives 7 and
                    ' the length is 14, so Substring(7, 7) returns "\Photos" and the archive
                    ' becomes "<dest>\Photos.7z". A path with no backslash makes Substring throw,
                    ' which the Catch reports as a failed row.
                    Dim folderName As String = inputDir.Substring(inputDir.LastIndexOf("\"), (inputDir.Length - inputDir.LastIndexOf("\")))

                    ' A temporary batch file in the startup folder carries the command; it is
                    ' deleted after the run.
                    Dim sw As StreamWriter = File.AppendText(Dir_d + "startcmd.bat")
                    sw.WriteLine("@echo off")
                    ' Builds a 7za "u" (update) command: the Format_Cbx text (for example "-t7z")
                    ' selects the archive type, followed by the quoted archive path, the quoted
                    ' source folder, and fixed compression switches.
                    sw.WriteLine("7za.exe u " + Format_Cbx.Text + " """ + backupList.Items(listINDEX).SubItems(1).Text + folderName + Format_Txt.Text + """ """ + backupList.Items(listINDEX).SubItems(0).Text + """ -mx9 -mtc=on")

                    ' The menu text is the only stored state of the pause option; with "pause" the
                    ' console waits for a key press, and WaitForExit below waits for it too.
                    If PauseOnOff_Mnu.Text = "Pause Off" Then
                        sw.WriteLine("exit")
                    Else
                        sw.WriteLine("pause")
                    End If

                    sw.Close()

                    Dim proc = New System.Diagnostics.ProcessStartInfo      ' Start backup
                    proc.FileName = Dir_d + "startcmd.bat"
                    Dim bckpProc = System.Diagnostics.Process.Start(proc)
                    ' The UI thread blocks here until the batch window closes.
                    bckpProc.WaitForExit()

                    File.Delete(Dir_d + "startcmd.bat")
                    ' A failed 7za run ends in the Catch below, before the row is dated.
                    If bckpProc.ExitCode <> 0 Then Throw New Exception("7za exit code " & bckpProc.ExitCode)
                    ' The date and format are set only after a zero exit code, so a failed run
                    ' leaves the previous values in these columns.
                    backupList.Items(listINDEX).SubItems(4).Text = DateTime.Now()                                             ' Save date backup in Listview
                    backupList.Items(listINDEX).SubItems(7).Text = Format_Txt.Text                                          ' Save actual format
                    ' Column 5 receives the total size of the source folder and column 6 the size
                    ' of the archive file. Both sizes are read from disk after the run, so an
                    ' exception from either call is caught below and the row counts as failed.
                    Invoke(New Size_Dir(AddressOf SizeDirValue), listINDEX, backupList.Items(listINDEX).SubItems(0).Text)            ' Load Size Directory backup
                    Invoke(New Size_File(AddressOf SizeFileValue), listINDEX, backupList.Items(listINDEX).SubItems(1).Text + "\" + folderName + Format_Txt.Text) ' Load Size Directory backup
                    Invoke(New Log_Write(AddressOf Log_Log), "Backup -- [ " + backupList.Items(listINDEX).SubItems(0).Text + " ] => [ " + backupList.Items(listINDEX).SubItems(1).Text + " ]") ' Add Log
                End If
            End If
        Catch ex As Exception
            AlertERROR("Save_Directories", ex.Message)
            Log_Log("! Error -- Save_Directories -- Read error log")
            VerifyBackupError = 1 ' flag backup error
        End Try
    End Sub

    ''' <summary>
    ''' Subitem colours only take effect once UseItemStyleForSubItems is off. The lime highlight is
    ''' lost when BckpCompleted reloads the list.
    ''' </summary>
    Private Sub Select_List(ByVal selectIndex As Integer)
        '  Select backup 
        backupList.Items(selectIndex).UseItemStyleForSubItems = False
        backupList.Items(selectIndex).SubItems(0).BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Runs after every full or single run, even when every row was skipped, so the date stamp
    ''' means the run finished, not that anything was saved.
    ''' </summary>
    Private Sub BckpCompleted()
        ' End backup
        Try
            Date_Backp_Lbl.Text = "Last Backup : " & DateTime.Now() ' Save date backup in Status bar
            ' Saved to user settings immediately so the label survives a crash or an exit through
            ' End.
            My.Settings.Date_Backp_Set = Date_Backp_Lbl.Text        ' Save Date backup in setting

            My.Settings.Save() ' setting save

            ' 0 means no row set the flag during this run.
            If VerifyBackupError = 0 Then ' falg error backup
                MsgBox("Backup succesful.", vbInformation + vbOKOnly) ' MSG succes
                Log_Log("Backup succesful.")
            Else
                MsgBox("Some directories have not been saved, see the log file!", vbInformation + vbOKOnly) ' MSG error
                Log_Log("Backup result, Some directories have not been saved.")
            End If
            ' Reset before saving so the next run starts clean, even if a later step here fails.
            VerifyBackupError = 0
            ' Persists the dates, sizes and formats written during the run; Save_Dir_Save reloads
            ' the view itself, and the explicit Load_Lst then rebuilds it once more.
            Save_Dir_Save() ' Save Directories
            Load_Lst() ' Re-load backup list
        Catch ex As Exception
            AlertERROR("BckpCompleted", ex.Message)
            Log_Log("! Error -- BckpCompleted -- Read error log")
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole tree through DirSize and stores the formatted total in column 5; an
    ''' unreadable subfolder raises an exception that reaches Save_Directories through Invoke.
    ''' </summary>
    Private Sub SizeDirValue(ByVal listINDEX As Integer, ByVal dirPath As String)
        ' Calculate size directory save backup
        Dim di As DirectoryInfo = New DirectoryInfo(dirPath)
        Dim l As Long = DirSize(di)
        backupList.Items(listINDEX).SubItems(5).Text = GetSizeName(l)
    End Sub

    ''' <summary>
    ''' FileInfo.Length throws when the archive is not at the given path; that exception returns
    ''' through Invoke to Save_Directories, which marks the row as failed.
    ''' </summary>
    Private Sub SizeFileValue(ByVal listINDEX As Integer, ByVal filePath As String)
        ' Calculate size file backup
        Dim fi As New FileInfo(filePath)

        backupList.Items(listINDEX).SubItems(6).Text = GetSizeName(fi.Length)
    End Sub

#End Region

#Region "SELECT BACKUP DIRECTORY"
    ''' <summary>
    ''' The dialog result is not read; a cancelled dialog leaves SelectedPath empty, and that is
    ''' what ends the flow. Only after a source is chosen does the destination dialog open.
    ''' </summary>
    Private Sub SelectBackup()
        ' Open window Select Backup Directory
        Try
            Dim folder As New FolderBrowserDialog With {
                .RootFolder = Environment.SpecialFolder.Desktop,
                .Description = "Select Directory to Backup."
            }
            folder.ShowDialog()
            If folder.SelectedPath = String.Empty Then
                Return
            End If
            SelectBackupValue = folder.SelectedPath ' Save Backup Directory Selected
            folder.Dispose()
            ' Continues with the destination dialog, which adds the row.
            SelectDirectory() ' Picture save backup
        Catch ex As Exception
            AlertERROR("SelectBackup", ex.Message)
            Log_Log("! Error -- SelectBackup -- Read error log")
        End Try
    End Sub

    Private Sub SelectDirectory()
        ' Add directory backup list
        Try

            Dim folder As New FolderBrowserDialog With {
                .RootFolder = Environment.SpecialFolder.Desktop,
                .Description = "Select Directory to save Backup."
            }
            folder.ShowDialog()
            If folder.SelectedPath = String.Empty Then
                Return
            End If
            SelectDirectoryValue = folder.SelectedPath ' Save Backup Directory Save Selected
            folder.Dispose()
            ' Columns 2 to 7 start as "none"; Load_Lst replaces columns 2 and 3 with folder dates
            ' from disk, and a backup fills columns 4 to 7. No check is made for an existing pair,
            ' so the same pair can be added twice.
            Dim lsvItem As New ListViewItem(New String() {SelectBackupValue, SelectDirectoryValue, "none", "none", "none", "none", "none", "none"}) ' Add directory in Listview
            backupList.Items.Add(lsvItem)
            Log_Log("Add Directory -- " + SelectBackupValue + " Save to " + SelectDirectoryValue) ' Add in Log
            ' Writes the list file and reloads, so the new row appears in sorted position.
            Save_Dir_Save() ' Save Directory list in CSV file
        Catch ex As Exception
            AlertERROR("Select_Bckp_Directory_Btn_Click", ex.Message)
            Log_Log("! Error -- Select_Bckp_Directory_Btn_Click -- Read error log")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the whole list file from the ListView, one '#'-joined line of eight fields per row,
    ''' and then reloads. Rows are written in the ListView's sorted order, so the file ends up
    ''' sorted by source folder. A value containing '#' would be split into extra fields when the
    ''' file is read back.
    ''' </summary>
    Private Sub Save_Dir_Save()
        ' Save CSV file values
        Try
            ' Deleting first and then appending means an empty list leaves no file behind, so the
            ' name drops out of the combo the next time OpenCSVfile fills it.
            If File.Exists(Dir_d + CSVdir + "\" + CSV_Cbx.Text) Then          ' Verify file exist
                File.Delete(Dir_d + CSVdir + "\" + CSV_Cbx.Text)              ' Delete actual file
            End If

            ' Each row reopens the file in append mode and closes it again.
            For i As Integer = 0 To backupList.Items.Count - 1
                Dim sw As StreamWriter = File.AppendText(Dir_d + CSVdir + "\" + CSV_Cbx.Text)
                sw.Write(backupList.Items(i).SubItems(0).Text + "#" +
                         backupList.Items(i).SubItems(1).Text + "#" +
                         backupList.Items(i).SubItems(2).Text + "#" +
                         backupList.Items(i).SubItems(3).Text + "#" +
                         backupList.Items(i).SubItems(4).Text + "#" +
                         backupList.Items(i).SubItems(5).Text + "#" +
                         backupList.Items(i).SubItems(6).Text + "#" +
                         backupList.Items(i).SubItems(7).Text) ' add lines and save
                sw.WriteLine()
                sw.Close()
            Next
            Load_Lst() 'reload Listview
        Catch ex As Exception
            AlertERROR("Save_Dir_Save", ex.Message)
            Log_Log("! Error -- Save_Dir_Save -- Read error log")
        End Try
    End Sub

#End Region

#Region "MENU MAIN"

    ''' <summary>
    ''' Passing 1 makes VerifyUPDT also confirm when no update is found.
    ''' </summary>
    Private Sub Update_Mnu_Click(sender As Object, e As EventArgs) Handles Update_Mnu.Click
        ' Verify update
        VerifyUPDT("BakUP", 1)
    End Sub

    ''' <summary>
    ''' End stops the process without raising Closed, so geometry is saved here explicitly.
    ''' </summary>
    Private Sub Exit_Mnu_Click(sender As Object, e As EventArgs) Handles Exit_Mnu.Click
        ' Quit BakUP
        ConfFormSizeAxesSave()
        End
    End Sub

    Private Sub Opn_Select_Dir_Mnu_Click(sender As Object, e As EventArgs) Handles Opn_Select_Dir_Mnu.Click
        ' Open Backup Directory in explorer
        Try
            If backupList.SelectedItems.Count = 0 Then
                MsgBox("Select Directory first!", vbInformation + vbOKOnly)
                Exit Sub
            End If

            ' Directory.Exists guards against unplugged storage; Process.Start on a folder path
            ' opens it through the shell.
            If Directory.Exists(backupList.FocusedItem.SubItems(0).Text) Then
                System.Diagnostics.Process.Start(backupList.FocusedItem.SubItems(0).Text)
            Else
                MsgBox("Directory not Exist, connect storage!", vbExclamation + vbOKOnly)
            End If
        Catch ex As Exception
            AlertERROR("Opn_Select_Dir_Mnu_Click", ex.Message + "--" + ex.GetType.ToString)
            Log_Log("! Error -- Opn_Select_Dir_Mnu_Click -- Read error log")
        End Try
    End Sub

    Private Sub Opn_Bckp_Dir_Mnu_Click(sender As Object, e As EventArgs) Handles Opn_Bckp_Dir_Mnu.Click
        ' Open Save Backup Directory in explorer
        Try
            If backupList.SelectedItems.Count = 0 Then
                MsgBox("Select Directory first!", vbInformation + vbOKOnly)
                Exit Sub
            End If

            If Directory.Exists(backupList.FocusedItem.SubItems(1).Text) Then
                System.Diagnostics.Process.Start(backupList.FocusedItem.SubItems(1).Text)
            Else
                MsgBox("Directory not Exist, connect storage!", vbExclamation + vbOKOnly)
            End If
        Catch ex As Exception
            AlertERROR("Opn_Bckp_Dir_Mnu_Click", ex.Message)
            Log_Log("! Error -- Opn_Bckp_Dir_Mnu_Click -- Read error log")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both menu items and tells them apart by sender.Name, which is resolved
    ''' late-bound at run time.
    ''' </summary>
    Private Sub Opn_Log_Mnu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Opn_Log_Mnu.Click, Opn_Error_File_Mnu.Click
        'Open log file in notepad
        Try
            ' The log file is opened with whatever application the shell associates with .log.
            If sender.Name = "Opn_Log_Mnu" Then
                If File.Exists(Dir_d + "bakUP.log") Then
                    System.Diagnostics.Process.Start(Dir_d + "bakUP.log")
                Else
                    MsgBox("No log file!", vbInformation + vbOKOnly)
                End If
            End If

            If sender.Name = "Opn_Error_File_Mnu" Then
                If File.Exists(Dir_d + "errorFile.log") Then
                    System.Diagnostics.Process.Start(Dir_d + "errorFile.log")
                Else
                    MsgBox("No error log file!", vbInformation + vbOKOnly)
                End If
            End If
        Catch ex As Exception
            AlertERROR("Opn_Log_Mnu_Click", ex.Message)
            Log_Log("! Error -- Opn_Log_Mnu_Click -- Read error log")
        End Try
    End Sub

    Private Sub DeleteLog_Mnu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteLog_Mnu.Click, DeleteError_File_Mnu.Click
        'Delete log file
        Try
            ' The confirmation is asked before the handler knows which of the two files the item
            ' removes.
            Dim message As String = "Are you sure that you would like to delete log?"
            Dim caption As String = "Log delete"
            Dim result = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                ' DeleteLog_Mnu removes the activity log bakUP.log, and DeleteError_File_Mnu
                ' removes errorFile.log.
                If sender.Name = "DeleteLog_Mnu" Then
                    If File.Exists(Dir_d + "bakUP.log") Then
                        File.Delete(Dir_d + "bakUP.log")
                    Else
                        MsgBox("No log file!", vbInformation + vbOKOnly)
                    End If
                End If

                If sender.Name = "DeleteError_File_Mnu" Then
                    If File.Exists(Dir_d + "errorFile.log") Then
                        File.Delete(Dir_d + "errorFile.log")
                    Else
                        MsgBox("No error log file!", vbInformation + vbOKOnly)
                    End If
                End If
            End If
        Catch ex As Exception
            AlertERROR("DeleteLog_Mnu_Click", ex.Message)
            Log_Log("! Error -- DeleteLog_Mnu_Click -- Read error log")
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens if the folder has not been created yet.
    ''' </summary>
    Private Sub OpenCSVDir_Mnu_Click(sender As Object, e As EventArgs) Handles OpenCSVDir_Mnu.Click
        ' Read CSV dir
        If Directory.Exists(Dir_d + CSVdir) Then
            System.Diagnostics.Process.Start(Dir_d + CSVdir)
        End If
    End Sub

    ''' <summary>
    ''' Lists the archive of the focused row into a text report, shows it, and deletes both the
    ''' batch file and the report afterwards.
    ''' </summary>
    Private Sub Contents_Mnu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Contents_Mnu.Click
        ' Open Contents of Archives
        Try
            If backupList.SelectedItems.Count = 0 Then
                MsgBox("Select Directory first!", vbInformation + vbOKOnly)
                Exit Sub
            End If

            Dim inputDir As String = backupList.FocusedItem.SubItems(0).Text                              ' Local dir for backup
            ' Unlike Save_Directories, the backslash is removed here, so the path below adds its
            ' own: "E:\Bk" + "\" + "Photos" + ".7z".
            Dim folderName As String = inputDir.Substring(inputDir.LastIndexOf("\"), (inputDir.Length - inputDir.LastIndexOf("\"))).Replace("\", "") ' Get folder name
            ' The extension comes from column 7, the format of the last successful backup, not the
            ' current Format_Txt; a row never backed up still holds "none" and so fails this
            ' check.
            If Not (File.Exists(backupList.FocusedItem.SubItems(1).Text + "\" + folderName + backupList.FocusedItem.SubItems(7).Text)) Then
                MsgBox("File " + backupList.FocusedItem.SubItems(1).Text + "\" + folderName + backupList.FocusedItem.SubItems(7).Text + " Not exist, or storage disk not connected!", vbInformation + vbOKOnly) ' message dir not exist
                Exit Sub
            End If

            Dim sw As StreamWriter = File.AppendText(Dir_d + "startcmd.bat") ' Create file
            sw.WriteLine("@echo off")
            ' The report name is relative, and the batch runs in the startup folder, where the
            ' report is read back from Dir_d below. ">>" appends, so a report left from an
            ' earlier run would be extended.
            sw.WriteLine("echo ############################################ >> """ + folderName + ".txt""")
            sw.WriteLine("echo #                                          # >> """ + folderName + ".txt""")
            sw.WriteLine("echo #                  BakUP                   # >> """ + folderName + ".txt""")
            sw.WriteLine("echo #           Contents of Archive            # >> """ + folderName + ".txt""")
            sw.WriteLine("echo #                                          # >> """ + folderName + ".txt""")
            sw.WriteLine("echo ############################################ >> """ + folderName + ".txt""")
            sw.WriteLine("echo. >> """ + folderName + ".txt""")
            ' 7za's "l" command lists the archive contents, and the listing is appended after the
            ' header lines.
            sw.WriteLine("7za.exe l """ + backupList.FocusedItem.SubItems(1).Text + "\" + folderName + backupList.FocusedItem.SubItems(7).Text + """ >> """ + folderName + ".txt""") ' cmd start 7za list

            ' Ends the batch without a pause because its window is hidden and could not receive a
            ' key press.
            sw.WriteLine("exit")
            sw.Close()

            Dim proc = New ProcessStartInfo()
            proc.FileName = Dir_d + "startcmd.bat"
            proc.UseShellExecute = False          ' Hide windows cmd
            proc.CreateNoWindow = True            ' Hide windows cmd
            proc.WorkingDirectory = Application.StartupPath ' Dir_d without its last separator
            ' The report must be complete before it is opened, so the form waits for the batch.
            Process.Start(proc).WaitForExit()

            File.Delete(Dir_d + "startcmd.bat")

            Dim proc2 = New System.Diagnostics.ProcessStartInfo
            proc2.FileName = Dir_d + folderName + ".txt"
            ' Opens the report with the shell's default program for .txt and waits for that
            ' program to exit before the report is deleted.
            System.Diagnostics.Process.Start(proc2).WaitForExit()

            File.Delete(Dir_d + folderName + ".txt")
        Catch ex As Exception
            AlertERROR("Contents_Mnu_Click", ex.Message)
            Log_Log("! Error -- Contents_Mnu_Click -- Read error log")
        End Try
    End Sub

#End Region

#Region "TOOLBAR MAIN"
    ''' <summary>
    ''' The name typed into the combo becomes a new empty list file: typing "work" creates
    ''' "work.csv".
    ''' </summary>
    Private Sub CreateCSV_Mnu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreateCSV_Mnu.Click
        ' Create new csv lits
        Try
            If CSV_Cbx.Text = "" Then
                MsgBox("Choose a name First!", vbInformation + vbOKOnly)
                Exit Sub
            End If
            ' Checks both the bare name and the name with ".csv" so that neither an existing file
            ' nor an explicit extension creates a duplicate.
            If Not (File.Exists(Dir_d + CSVdir + "\" + CSV_Cbx.Text) OrElse File.Exists(Dir_d + CSVdir + "\" + CSV_Cbx.Text + ".csv")) Then ' Verify csv file exist
                Dim sw As New StreamWriter(Dir_d + CSVdir + "\" + CSV_Cbx.Text + ".csv") ' add file
                sw.Write("")
                sw.Close()                                                               ' save file

                ' OpenCSVfile(1) refills the combo and selects this name, and the empty file loads
                ' as an empty list.
                CSVtempname = CSV_Cbx.Text + ".csv" ' Change name ListView
                OpenCSVfile(1)                      ' Add Listview
                MsgBox("CSV file are created.", vbInformation + vbOKOnly)
            Else
                MsgBox("CSV file exist, choose another name!", vbInformation + vbOKOnly)
            End If
        Catch ex As Exception
            AlertERROR("CreateCSV_Mnu_Click", ex.Message)
            Log_Log("! Error -- CreateCSV_Mnu_Click -- Read error log")
        End Try
    End Sub

    Private Sub CSV_Cbx_TextChanged(sender As Object, e As System.EventArgs) Handles CSV_Cbx.TextChanged
        ' Also fires while a name is being typed, so every keystroke reloads; Load_Lst disposes
        ' the current list before checking the file, so a name with no file removes the list from
        ' view.
        Load_Lst() ' Change csv list, change ListView
    End Sub

    ''' <summary>
    ''' The menu text is the stored state, and Save_Directories compares it with the literal "Pause
    ''' Off", so both texts must stay identical.
    ''' </summary>
    Private Sub PauseOnOff_Mnu_Click(sender As Object, e As System.EventArgs) Handles PauseOnOff_Mnu.Click
        ' Pause terminal on Off
        If PauseOnOff_Mnu.Text = "Pause Off" Then
            PauseOnOff_Mnu.Text = "Pause On"
        Else
            PauseOnOff_Mnu.Text = "Pause Off"
        End If
    End Sub

    ''' <summary>
    ''' The address is passed to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub Norlator_Mnu_Click(sender As Object, e As EventArgs) Handles Norlator_Mnu.Click
        ' Load my wab site + Hyper link
        Try
            Dim pro As New ProcessStartInfo
            pro.FileName = "https://www.software.example"
            Process.Start(pro)
        Catch ex As Exception
            AlertERROR("Norlator_Mnu_Click", ex.Message)
            Log_Log("! Error -- Norlator_Mnu_Click -- Read error log")
        End Try
    End Sub

    Private Sub Credits_Mnu_Click(sender As Object, e As EventArgs) Handles Credits_Mnu.Click
        ' Credits message
        Dim mcaption As String = "BackUP"
        Dim mmessage As String = "BackUP use 7zip by Igor Pavlov for compression, more informations https://www.7-zip.org/"
        Dim mButtons As MessageBoxButtons = MessageBoxButtons.OK
        MessageBox.Show(mmessage, mcaption, mButtons, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Load List"
    ''' <summary>
    ''' Rebuilds the ListView from the selected list file: the old control is disposed, a new one is
    ''' configured, every '#'-separated line becomes a row, the columns are added, and columns 2 and
    ''' 3 are refreshed from the file system. Nothing is built when the file is missing.
    ''' </summary>
    Private Sub Load_Lst()
        '  read csv file and add listview.
        Try
            ' The old control is disposed even when no new list follows.
            If handleCreateList = 1 Then backupList.Dispose()                                            ' Clear ListView
            If File.Exists(Dir_d + CSVdir + "\" + CSV_Cbx.Text) Then
                Dim csvReader As TextFieldParser = New TextFieldParser(Dir_d + CSVdir + "\" + CSV_Cbx.Text) ' read file
                ' '#' is the only separator and no quoting is configured, so each line splits on
                ' every '#'.
                csvReader.Delimiters = New String() {"#"}                                                     ' Separation value csv file
                csvReader.TextFieldType = FileIO.FieldType.Delimited
                backupList = New ListView                       ' New Listview
                backupList.Bounds = New System.Drawing.Rectangle(New System.Drawing.Point(0, 20), New System.Drawing.Size(Me.Width, Me.Height - 122))
                backupList.View = View.Details                  ' Listview detail
                backupList.BorderStyle = BorderStyle.None       ' Listview border none
                backupList.ForeColor = Color.Black              ' Font Listview color
                backupList.Font = New Font("Verdana", 9)        ' Font Listview style
                backupList.LabelEdit = False                    ' Edit Listview
                backupList.AllowColumnReorder = True            ' Move Listview
                backupList.BackColor = Color.White              ' Listview color
                backupList.CheckBoxes = True                    ' Checkbox value
                backupList.FullRowSelect = True                 ' Listview columns select
                backupList.GridLines = False                    ' Listview Grid do Hide
                backupList.MultiSelect = False                  ' Listview select one line
                ' Ascending sorting orders rows by the first column, so item indices follow
                ' source-folder order rather than file order.
                backupList.Sorting = Windows.Forms.SortOrder.Ascending ' click columns sorting


                Do While Not csvReader.EndOfData 'Read the files
                    Dim currentRow As String()                                                ' Extract value CSV file separator "#"
                    ' Each field becomes one subitem of the new row.
                    currentRow = csvReader.ReadFields()
                    ' Rows always load unchecked, so checkbox state never survives a reload.
                    Dim lsvItems As ListViewItem = New ListViewItem(currentRow) With {        ' Create new line list
                        .Checked = False}
                    ' Colours the eight columns; a line with fewer than eight fields makes
                    ' SubItems(i) throw at the first missing index, which ends the whole load in
                    ' the Catch before the control is added to the form.
                    For i = 0 To 7 ' Adding colors around backup list
                        With lsvItems
                            ' Without this, the per-subitem colours below would be ignored.
                            .UseItemStyleForSubItems = False
                            If i = 0 Then
                                .SubItems(i).ForeColor = Color.Black                          ' Line 1
                                .SubItems(i).BackColor = Color.White
                            ElseIf i = 1 Then
                                .SubItems(i).ForeColor = Color.Black                          ' Line 2
                                .SubItems(i).BackColor = Color.DarkOrange
                            ElseIf i = 2 Then
                                .SubItems(i).ForeColor = Color.White                          ' Line 3
                                .SubItems(i).BackColor = Color.DarkGreen
                            ElseIf i = 3 Then
                                .SubItems(i).ForeColor = Color.White                          ' Line 4
                                .SubItems(i).BackColor = Color.DarkBlue
                            ElseIf i = 4 Then
                                .SubItems(i).ForeColor = Color.White                          ' Line 5
                                .SubItems(i).BackColor = Color.FromArgb(255, 28, 28, 28)
                            ElseIf i = 5 Then
                                .SubItems(i).ForeColor = Color.White                          ' Line 6
                                .SubItems(i).BackColor = Color.DarkViolet
                            ElseIf i = 6 Then
                                .SubItems(i).ForeColor = Color.Orange                          ' Line 7
                                .SubItems(i).BackColor = Color.Black
                            ElseIf i = 7 Then
                                .SubItems(i).ForeColor = Color.White                          ' Line 8
                                .SubItems(i).BackColor = Color.Red
                            Else
                                .SubItems.Add(currentRow(i))
                            End If
                        End With
                    Next
                    Me.backupList.Items.AddRange(New ListViewItem() {lsvItems})                'Add Listview
                Loop
                csvReader.Close()
                ' Columns are added after the rows. A width of -2 sizes each column to fit its
                ' header.
                backupList.Columns.Add("Directory Backup", -2, HorizontalAlignment.Left)      ' Add Columns
                backupList.Columns.Add("Save Backup Directory", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Creation Time", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Last Access", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Last Backup", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Size Directory", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Size Backup", -2, HorizontalAlignment.Left)
                backupList.Columns.Add("Format", -2, HorizontalAlignment.Left)

                Me.Controls.Add(backupList)                 'Add Listview in form
                ' From here on, SizeChanged and the next Load_Lst treat backupList as present.
                handleCreateList = 1                        ' Handle Listview 1 ajouté / 0 supprimé
                Me.Text = "BakUP -- File backup Open => [ " + CSV_Cbx.Text + " ]"
                DirectorySave_Lbl.Text = "Backup Directories [ " & backupList.Items.Count & " ]"
                ' Creation and last-access times are read fresh from disk on each load, replacing
                ' the stored values; a missing folder yields a placeholder date rather than an
                ' error.
                For i = 0 To backupList.Items.Count - 1 ' Add creation and access values in Listview
                    Dim di As Date = Directory.GetCreationTime(backupList.Items(i).SubItems(0).Text)
                    backupList.Items(i).SubItems(2).Text = (di)
                    Dim ds As Date = Directory.GetLastAccessTime(backupList.Items(i).SubItems(0).Text)
                    backupList.Items(i).SubItems(3).Text = (ds)
                Next
            End If
        Catch ex As Exception
            AlertERROR("Load_Lst", ex.Message)
            Log_Log("! Error -- Load_Lst -- Read error log")
        End Try
    End Sub
#End Region

#Region "Size Directory"
    ''' <summary>
    ''' Recursively sums the lengths of all files below d, so the result counts only file contents.
    ''' </summary>
    Function DirSize(d As DirectoryInfo) As Long
        ' Result size return
        Dim size As Long = 0
        For Each fi As FileInfo In d.GetFiles
            size += fi.Length
        Next
        Dim dis() As DirectoryInfo = d.GetDirectories
        For Each di As DirectoryInfo In dis
            ' The recursion follows every subfolder; an access error in any of them propagates to
            ' the caller.
            size += DirSize(di)
        Next
        Return size
    End Function

    ''' <summary>
    ''' Formats a byte count by dividing by 1024 until the value is at most 1024 and rounding to
    ''' three decimals. 1536 gives "1.5 Ko", 5000000 gives "4.768 Mo", and exactly 1024 stays "1024
    ''' octets" because the loop needs a value above 1024.
    ''' </summary>
    Public Function GetSizeName(ByVal lValue As Long) As String
        ' Result return 
        If Not ((lValue = 0) Or (lValue = 1)) Then
            If (lValue < 0) Then
                Return String.Empty
            Else
                Dim tabTailles As String() = {"octets", "Ko", "Mo", "Go", "To"}
                Dim dTaille As Double = lValue
                Dim index As Integer = tabTailles.GetLowerBound(0)
                ' Each division moves one step along the unit table; a value above 1024 raised to
                ' the fifth power would step past "To" and raise an index error.
                While dTaille > 1024
                    dTaille = dTaille / 1024
                    index += 1
                End While
                ' The number is formatted with the current culture's decimal separator.
                Return String.Format("{0} {1}", Math.Round(dTaille, 3), tabTailles(index))

            End If
        Else
            Return lValue.ToString() + " octet"
        End If
    End Function
#End Region

#Region "LOG"
    ''' <summary>
    ''' Appends one timestamped line to bakUP.log and returns the message; the file is opened and
    ''' closed on every call.
    ''' </summary>
    Public Function Log_Log(ByVal Log_Msg As String)
        'Log created
        Try
            Dim sw As StreamWriter = File.AppendText(Dir_d + "bakUP.log")       ' Open file
            sw.Write(DateTime.Now & ": " + Log_Msg)                             ' Write Log
            sw.WriteLine()                                                      ' add ligne
            sw.Close()                                                          ' Close file
        Catch ex As Exception
            AlertERROR("Log_Log", ex.Message)
            ' A failed write is reported and retried once with a fixed message; comparing against
            ' that message stops the retry from recursing again when the log file stays
            ' unwritable.
            If Log_Msg <> "! Error -- Log_Log -- Read error log" Then Log_Log("! Error -- Log_Log -- Read error log")
        End Try
        Return Log_Msg
    End Function
#End Region

#Region "UPDATE"
    Private Sub AnnonceUpdate()
        ' Ask to update
        Dim result = MessageBox.Show("Update For BakUP available, download now ?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Try
            ' Environment.Exit ends the process immediately, so Closed does not run and the window
            ' geometry is not saved on this path.
            If result = Windows.Forms.DialogResult.Yes Then
                Process.Start(WebPageUpdate)
                Environment.Exit(0)
            End If
        Catch ex As Exception
            AlertERROR("AnnonceUpdate", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' annoncE 0, used at startup, stays silent when the versions match, and annoncE 1, used from
    ''' the menu, confirms it. Failures are shown through AlertERROR but are not written to
    ''' bakUP.log.
    ''' </summary>
    Private Async Sub VerifyUPDT(softName As String, annoncE As Integer)
        ' Download, comparison of update versions
        Try
            Dim verNumOnline As String
            ' Both the client and the response are disposed once the body has been read.
            Using client = New HttpClient(), response = Await client.GetAsync(updtOnlineFile) ' new httpreq
                verNumOnline = Await response.Content.ReadAsStringAsync()
            End Using
            ' Any difference from versionNow, in either direction, offers the update.
            If Not (versionNow = verNumOnline) Then
                AnnonceUpdate()
            Else
                If annoncE = 1 Then MessageBox.Show("No update available.", softName)
            End If

        Catch ex As Exception
            AlertERROR("VerifyUPDT", ex.Message)
        End Try
    End Sub

#End Region

#Region "CONFIG Form"
    ''' <summary>
    ''' Restores the size and position saved by ConfFormSizeAxesSave without range checks.
    ''' </summary>
    Private Sub ConfFormSizeAxesOpen()
        Me.Width = My.Settings.cnf_WithForm
        Me.Height = My.Settings.cnf_HeightForm
        Me.Location = New Point(My.Settings.cnf_XposForm, My.Settings.cnf_YposForm)
    End Sub

    ''' <summary>
    ''' Called both from Closed and from the Exit menu, because End skips Closed.
    ''' </summary>
    Private Sub ConfFormSizeAxesSave()
        My.Settings.cnf_WithForm = Me.Width
        My.Settings.cnf_HeightForm = Me.Height
        My.Settings.cnf_XposForm = Me.Location.X
        My.Settings.cnf_YposForm = Me.Location.Y
        My.Settings.Save()
    End Sub
#End Region

#Region "7za Format"

    ''' <summary>
    ''' Every value other than "-t7z" maps to ".zip"; the combo text is also passed as the 7za type
    ''' switch, so the extension and the archive type only agree for the values this mapping
    ''' expects.
    ''' </summary>
    Private Sub Format_Cbx_TextChanged(sender As System.Object, e As System.EventArgs) Handles Format_Cbx.TextChanged
        ' Compression format
        If Format_Cbx.Text = "-t7z" Then
            Format_Txt.Text = ".7z"
        Else
            Format_Txt.Text = ".zip"
        End If
    End Sub

#End Region

#Region "Pic Change"
    ''' <summary>
    ''' Hover pairs swap between the image resources named "chekbox2" and "chekbox", and likewise
    ''' for the uncheck button.
    ''' </summary>
    Private Sub CheckAll_Btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles CheckAll_Btn.MouseEnter
        ' On mouse changes in CheckAll_Btn
        GetImageInMaRessources("chekbox2", CheckAll_Btn)
    End Sub

    Private Sub CheckAll_Btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles CheckAll_Btn.MouseLeave
        ' On mouse changes in CheckAll_Btn
        GetImageInMaRessources("chekbox", CheckAll_Btn)
    End Sub
    Private Sub UnCheckAll_Btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles UnCheckAll_Btn.MouseEnter
        ' On mouse changes in UnCheckAll_Btn
        GetImageInMaRessources("unchekbox2", UnCheckAll_Btn)
    End Sub

    Private Sub UnCheckAll_Btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles UnCheckAll_Btn.MouseLeave
        ' On mouse changes in UnCheckAll_Btn
        GetImageInMaRessources("unchekbox", UnCheckAll_Btn)
    End Sub

    ''' <summary>
    ''' Looks up an image resource by name and assigns it to the control's Image property through
    ''' late binding. Errors are swallowed and the image, or Nothing, is returned; an unknown name
    ''' yields Nothing, which clears the control's image.
    ''' </summary>
    Function GetImageInMaRessources(imgName As String, picActive As Object) As Image
        ' Load image for pic change
        Dim bmp As Image = Nothing
        Try
            bmp = DirectCast(My.Resources.ResourceManager.GetObject(imgName, My.Resources.Culture), Image)
            picActive.Image = bmp
        Catch ex As Exception

        End Try
        Return bmp
    End Function
#End Region

#Region "ERROR"
    ''' <summary>
    ''' Appends a framed block with the time, the section name and the message to errorFile.log,
    ''' then asks with a modal box whether to open that file. It has no Catch of its own, so a
    ''' failed write propagates to whichever handler called it. It returns the section name it was
    ''' given.
    ''' </summary>
    Public Function AlertERROR(sectionERROR As String, NotifERROR As String) As String

        Dim mmessage As String = "Error! The program will continue." + vbNewLine + "Open, error log file?" + vbNewLine + "[" + Dir_d + "errorFile.log]"
        Dim caption As String = "bakUP - Error -"

        Dim sw As StreamWriter = File.AppendText(Dir_d + "errorFile.log")
        sw.Write("----------------------------------------------------------------------------------")
        sw.WriteLine()
        sw.Write("Date: [ " & DateTime.Now & " ] " + "| bakUP - Main_Frm")
        sw.WriteLine()
        sw.Write("Error section [ " + sectionERROR + " ]")
        sw.WriteLine()
        sw.Write("Error message:" + vbNewLine + NotifERROR)
        sw.WriteLine()
        sw.Write("----------------------------------------------------------------------------------")
        sw.WriteLine()
        sw.Close()
        ' Every error asks the user, so a backup with several failed rows shows one prompt per
        ' failure.
        Dim result = MessageBox.Show(mmessage, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            Process.Start(Dir_d + "errorFile.log")
        End If
        Return sectionERROR
    End Function
#End Region

End Class
