<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.Add_Backup_Directory_Btn = New System.Windows.Forms.Button()
        Me.Start_Bckp_Btn = New System.Windows.Forms.Button()
        Me.Del_Directory_Btn = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Date_Backp_Lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Size_Bckp_Lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DirectorySave_Lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Menu_Main = New System.Windows.Forms.ToolStrip()
        Me.Mnu_Mnu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Update_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Exit_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Files_Mnu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Opn_Select_Dir_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Opn_Bckp_Dir_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contents_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Opn_Log_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLog_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Opn_Error_File_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteError_File_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenCSVDir_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateCSV_Mnu = New System.Windows.Forms.ToolStripButton()
        Me.CSV_Cbx = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Format_Cbx = New System.Windows.Forms.ToolStripComboBox()
        Me.PauseOnOff_Mnu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.About_Mnu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Norlator_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Credits_Mnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Pnl = New System.Windows.Forms.Panel()
        Me.CheckAll_Btn = New System.Windows.Forms.PictureBox()
        Me.UnCheckAll_Btn = New System.Windows.Forms.PictureBox()
        Me.StartOne_Bckp_Btn = New System.Windows.Forms.Button()
        Me.Format_Txt = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        Me.Menu_Main.SuspendLayout()
        Me.Btn_Pnl.SuspendLayout()
        CType(Me.CheckAll_Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnCheckAll_Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Add_Backup_Directory_Btn
        '
        Me.Add_Backup_Directory_Btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Add_Backup_Directory_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Add_Backup_Directory_Btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_Backup_Directory_Btn.FlatAppearance.BorderSize = 0
        Me.Add_Backup_Directory_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Add_Backup_Directory_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Add_Backup_Directory_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Add_Backup_Directory_Btn.ForeColor = System.Drawing.Color.White
        Me.Add_Backup_Directory_Btn.Location = New System.Drawing.Point(128, 0)
        Me.Add_Backup_Directory_Btn.Name = "Add_Backup_Directory_Btn"
        Me.Add_Backup_Directory_Btn.Size = New System.Drawing.Size(300, 39)
        Me.Add_Backup_Directory_Btn.TabIndex = 0
        Me.Add_Backup_Directory_Btn.Text = "Add directory to backup"
        Me.Add_Backup_Directory_Btn.UseVisualStyleBackColor = False
        '
        'Start_Bckp_Btn
        '
        Me.Start_Bckp_Btn.BackColor = System.Drawing.Color.Green
        Me.Start_Bckp_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Start_Bckp_Btn.Dock = System.Windows.Forms.DockStyle.Right
        Me.Start_Bckp_Btn.FlatAppearance.BorderSize = 0
        Me.Start_Bckp_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Start_Bckp_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Start_Bckp_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Bckp_Btn.ForeColor = System.Drawing.Color.White
        Me.Start_Bckp_Btn.Location = New System.Drawing.Point(612, 0)
        Me.Start_Bckp_Btn.Name = "Start_Bckp_Btn"
        Me.Start_Bckp_Btn.Size = New System.Drawing.Size(132, 39)
        Me.Start_Bckp_Btn.TabIndex = 4
        Me.Start_Bckp_Btn.Text = "Start all Backup"
        Me.Start_Bckp_Btn.UseVisualStyleBackColor = False
        '
        'Del_Directory_Btn
        '
        Me.Del_Directory_Btn.BackColor = System.Drawing.Color.Red
        Me.Del_Directory_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Del_Directory_Btn.Dock = System.Windows.Forms.DockStyle.Left
        Me.Del_Directory_Btn.FlatAppearance.BorderSize = 0
        Me.Del_Directory_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Del_Directory_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Del_Directory_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Del_Directory_Btn.ForeColor = System.Drawing.Color.White
        Me.Del_Directory_Btn.Location = New System.Drawing.Point(0, 0)
        Me.Del_Directory_Btn.Name = "Del_Directory_Btn"
        Me.Del_Directory_Btn.Size = New System.Drawing.Size(128, 39)
        Me.Del_Directory_Btn.TabIndex = 5
        Me.Del_Directory_Btn.Text = "Delete directory"
        Me.Del_Directory_Btn.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Date_Backp_Lbl, Me.Size_Bckp_Lbl, Me.ToolStripStatusLabel1, Me.DirectorySave_Lbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 410)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(744, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Date_Backp_Lbl
        '
        Me.Date_Backp_Lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Date_Backp_Lbl.ForeColor = System.Drawing.Color.White
        Me.Date_Backp_Lbl.Name = "Date_Backp_Lbl"
        Me.Date_Backp_Lbl.Size = New System.Drawing.Size(40, 17)
        Me.Date_Backp_Lbl.Text = "none"
        '
        'Size_Bckp_Lbl
        '
        Me.Size_Bckp_Lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Size_Bckp_Lbl.ForeColor = System.Drawing.Color.Silver
        Me.Size_Bckp_Lbl.Name = "Size_Bckp_Lbl"
        Me.Size_Bckp_Lbl.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripStatusLabel1.Text = " | "
        '
        'DirectorySave_Lbl
        '
        Me.DirectorySave_Lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirectorySave_Lbl.ForeColor = System.Drawing.Color.Silver
        Me.DirectorySave_Lbl.Name = "DirectorySave_Lbl"
        Me.DirectorySave_Lbl.Size = New System.Drawing.Size(40, 17)
        Me.DirectorySave_Lbl.Text = "none"
        '
        'Menu_Main
        '
        Me.Menu_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.Menu_Main.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Menu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Mnu, Me.ToolStripSeparator2, Me.Files_Mnu, Me.ToolStripSeparator3, Me.CreateCSV_Mnu, Me.CSV_Cbx, Me.ToolStripLabel1, Me.Format_Cbx, Me.PauseOnOff_Mnu, Me.ToolStripSeparator8, Me.About_Mnu})
        Me.Menu_Main.Location = New System.Drawing.Point(0, 0)
        Me.Menu_Main.Name = "Menu_Main"
        Me.Menu_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Menu_Main.Size = New System.Drawing.Size(744, 25)
        Me.Menu_Main.TabIndex = 8
        Me.Menu_Main.Text = "ToolStrip1"
        '
        'Mnu_Mnu
        '
        Me.Mnu_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Mnu_Mnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Update_Mnu, Me.ToolStripSeparator1, Me.Exit_Mnu})
        Me.Mnu_Mnu.ForeColor = System.Drawing.Color.White
        Me.Mnu_Mnu.Image = CType(resources.GetObject("Mnu_Mnu.Image"), System.Drawing.Image)
        Me.Mnu_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Mnu_Mnu.Name = "Mnu_Mnu"
        Me.Mnu_Mnu.Size = New System.Drawing.Size(56, 22)
        Me.Mnu_Mnu.Text = "Menu"
        '
        'Update_Mnu
        '
        Me.Update_Mnu.Name = "Update_Mnu"
        Me.Update_Mnu.Size = New System.Drawing.Size(180, 22)
        Me.Update_Mnu.Text = "Update"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'Exit_Mnu
        '
        Me.Exit_Mnu.Name = "Exit_Mnu"
        Me.Exit_Mnu.Size = New System.Drawing.Size(180, 22)
        Me.Exit_Mnu.Text = "Exit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Files_Mnu
        '
        Me.Files_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Files_Mnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Opn_Select_Dir_Mnu, Me.Opn_Bckp_Dir_Mnu, Me.Contents_Mnu, Me.ToolStripSeparator4, Me.Opn_Log_Mnu, Me.DeleteLog_Mnu, Me.ToolStripSeparator5, Me.Opn_Error_File_Mnu, Me.DeleteError_File_Mnu, Me.ToolStripSeparator6, Me.OpenCSVDir_Mnu})
        Me.Files_Mnu.ForeColor = System.Drawing.Color.White
        Me.Files_Mnu.Image = CType(resources.GetObject("Files_Mnu.Image"), System.Drawing.Image)
        Me.Files_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Files_Mnu.Name = "Files_Mnu"
        Me.Files_Mnu.Size = New System.Drawing.Size(43, 22)
        Me.Files_Mnu.Text = "File"
        '
        'Opn_Select_Dir_Mnu
        '
        Me.Opn_Select_Dir_Mnu.Name = "Opn_Select_Dir_Mnu"
        Me.Opn_Select_Dir_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.Opn_Select_Dir_Mnu.Text = "Open the selected directory"
        '
        'Opn_Bckp_Dir_Mnu
        '
        Me.Opn_Bckp_Dir_Mnu.Name = "Opn_Bckp_Dir_Mnu"
        Me.Opn_Bckp_Dir_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.Opn_Bckp_Dir_Mnu.Text = "Open backup directory"
        '
        'Contents_Mnu
        '
        Me.Contents_Mnu.Name = "Contents_Mnu"
        Me.Contents_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.Contents_Mnu.Text = "Contents of Archives"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(259, 6)
        '
        'Opn_Log_Mnu
        '
        Me.Opn_Log_Mnu.Name = "Opn_Log_Mnu"
        Me.Opn_Log_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.Opn_Log_Mnu.Text = "Open Log"
        '
        'DeleteLog_Mnu
        '
        Me.DeleteLog_Mnu.Name = "DeleteLog_Mnu"
        Me.DeleteLog_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.DeleteLog_Mnu.Text = "Delete Log"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(259, 6)
        '
        'Opn_Error_File_Mnu
        '
        Me.Opn_Error_File_Mnu.Name = "Opn_Error_File_Mnu"
        Me.Opn_Error_File_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.Opn_Error_File_Mnu.Text = "Open Error log"
        '
        'DeleteError_File_Mnu
        '
        Me.DeleteError_File_Mnu.Name = "DeleteError_File_Mnu"
        Me.DeleteError_File_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.DeleteError_File_Mnu.Text = "Delete error Log"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(259, 6)
        '
        'OpenCSVDir_Mnu
        '
        Me.OpenCSVDir_Mnu.Name = "OpenCSVDir_Mnu"
        Me.OpenCSVDir_Mnu.Size = New System.Drawing.Size(262, 22)
        Me.OpenCSVDir_Mnu.Text = "Open CSV directory"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'CreateCSV_Mnu
        '
        Me.CreateCSV_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CreateCSV_Mnu.ForeColor = System.Drawing.Color.White
        Me.CreateCSV_Mnu.Image = CType(resources.GetObject("CreateCSV_Mnu.Image"), System.Drawing.Image)
        Me.CreateCSV_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CreateCSV_Mnu.Name = "CreateCSV_Mnu"
        Me.CreateCSV_Mnu.Size = New System.Drawing.Size(88, 22)
        Me.CreateCSV_Mnu.Text = "Create CSV"
        Me.CreateCSV_Mnu.ToolTipText = "Click for Create CSV"
        '
        'CSV_Cbx
        '
        Me.CSV_Cbx.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CSV_Cbx.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSV_Cbx.ForeColor = System.Drawing.Color.White
        Me.CSV_Cbx.Name = "CSV_Cbx"
        Me.CSV_Cbx.Size = New System.Drawing.Size(121, 25)
        Me.CSV_Cbx.Sorted = True
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(138, 22)
        Me.ToolStripLabel1.Text = "Compression format"
        '
        'Format_Cbx
        '
        Me.Format_Cbx.AutoSize = False
        Me.Format_Cbx.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Format_Cbx.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format_Cbx.ForeColor = System.Drawing.Color.Red
        Me.Format_Cbx.Items.AddRange(New Object() {"-t7z", "-tzip"})
        Me.Format_Cbx.Name = "Format_Cbx"
        Me.Format_Cbx.Size = New System.Drawing.Size(55, 22)
        Me.Format_Cbx.Text = "-tzip"
        '
        'PauseOnOff_Mnu
        '
        Me.PauseOnOff_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PauseOnOff_Mnu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PauseOnOff_Mnu.Image = CType(resources.GetObject("PauseOnOff_Mnu.Image"), System.Drawing.Image)
        Me.PauseOnOff_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PauseOnOff_Mnu.Name = "PauseOnOff_Mnu"
        Me.PauseOnOff_Mnu.Size = New System.Drawing.Size(76, 22)
        Me.PauseOnOff_Mnu.Text = "Pause Off"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'About_Mnu
        '
        Me.About_Mnu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.About_Mnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Norlator_Mnu, Me.ToolStripSeparator7, Me.Credits_Mnu})
        Me.About_Mnu.ForeColor = System.Drawing.Color.DarkGray
        Me.About_Mnu.Image = CType(resources.GetObject("About_Mnu.Image"), System.Drawing.Image)
        Me.About_Mnu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.About_Mnu.Name = "About_Mnu"
        Me.About_Mnu.Size = New System.Drawing.Size(60, 22)
        Me.About_Mnu.Text = "About"
        '
        'Norlator_Mnu
        '
        Me.Norlator_Mnu.Name = "Norlator_Mnu"
        Me.Norlator_Mnu.Size = New System.Drawing.Size(164, 22)
        Me.Norlator_Mnu.Text = "NORLATOR MEDIA"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(161, 6)
        '
        'Credits_Mnu
        '
        Me.Credits_Mnu.Name = "Credits_Mnu"
        Me.Credits_Mnu.Size = New System.Drawing.Size(164, 22)
        Me.Credits_Mnu.Text = "Credits"
        '
        'Btn_Pnl
        '
        Me.Btn_Pnl.Controls.Add(Me.Add_Backup_Directory_Btn)
        Me.Btn_Pnl.Controls.Add(Me.CheckAll_Btn)
        Me.Btn_Pnl.Controls.Add(Me.UnCheckAll_Btn)
        Me.Btn_Pnl.Controls.Add(Me.StartOne_Bckp_Btn)
        Me.Btn_Pnl.Controls.Add(Me.Del_Directory_Btn)
        Me.Btn_Pnl.Controls.Add(Me.Start_Bckp_Btn)
        Me.Btn_Pnl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btn_Pnl.Location = New System.Drawing.Point(0, 371)
        Me.Btn_Pnl.Name = "Btn_Pnl"
        Me.Btn_Pnl.Size = New System.Drawing.Size(744, 39)
        Me.Btn_Pnl.TabIndex = 10
        '
        'CheckAll_Btn
        '
        Me.CheckAll_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckAll_Btn.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckAll_Btn.Image = My.Resources.Resources.chekbox
        Me.CheckAll_Btn.Location = New System.Drawing.Point(428, 0)
        Me.CheckAll_Btn.Name = "CheckAll_Btn"
        Me.CheckAll_Btn.Size = New System.Drawing.Size(39, 39)
        Me.CheckAll_Btn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CheckAll_Btn.TabIndex = 12
        Me.CheckAll_Btn.TabStop = False
        '
        'UnCheckAll_Btn
        '
        Me.UnCheckAll_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UnCheckAll_Btn.Dock = System.Windows.Forms.DockStyle.Right
        Me.UnCheckAll_Btn.Image = My.Resources.Resources.unchekbox
        Me.UnCheckAll_Btn.Location = New System.Drawing.Point(467, 0)
        Me.UnCheckAll_Btn.Name = "UnCheckAll_Btn"
        Me.UnCheckAll_Btn.Size = New System.Drawing.Size(39, 39)
        Me.UnCheckAll_Btn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UnCheckAll_Btn.TabIndex = 11
        Me.UnCheckAll_Btn.TabStop = False
        '
        'StartOne_Bckp_Btn
        '
        Me.StartOne_Bckp_Btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StartOne_Bckp_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StartOne_Bckp_Btn.Dock = System.Windows.Forms.DockStyle.Right
        Me.StartOne_Bckp_Btn.FlatAppearance.BorderSize = 0
        Me.StartOne_Bckp_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StartOne_Bckp_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartOne_Bckp_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartOne_Bckp_Btn.ForeColor = System.Drawing.Color.White
        Me.StartOne_Bckp_Btn.Location = New System.Drawing.Point(506, 0)
        Me.StartOne_Bckp_Btn.Name = "StartOne_Bckp_Btn"
        Me.StartOne_Bckp_Btn.Size = New System.Drawing.Size(106, 39)
        Me.StartOne_Bckp_Btn.TabIndex = 10
        Me.StartOne_Bckp_Btn.Text = "Start Backup"
        Me.StartOne_Bckp_Btn.UseVisualStyleBackColor = False
        '
        'Format_Txt
        '
        Me.Format_Txt.Location = New System.Drawing.Point(586, 345)
        Me.Format_Txt.Name = "Format_Txt"
        Me.Format_Txt.Size = New System.Drawing.Size(10, 20)
        Me.Format_Txt.TabIndex = 11
        Me.Format_Txt.Visible = False
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(744, 432)
        Me.Controls.Add(Me.Format_Txt)
        Me.Controls.Add(Me.Btn_Pnl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Menu_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(430, 196)
        Me.Name = "Main_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BakUP"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Menu_Main.ResumeLayout(False)
        Me.Menu_Main.PerformLayout()
        Me.Btn_Pnl.ResumeLayout(False)
        CType(Me.CheckAll_Btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnCheckAll_Btn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Add_Backup_Directory_Btn As System.Windows.Forms.Button
    Friend WithEvents Start_Bckp_Btn As System.Windows.Forms.Button
    Friend WithEvents Del_Directory_Btn As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Date_Backp_Lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Size_Bckp_Lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Menu_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents Mnu_Mnu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Update_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Exit_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Files_Mnu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Opn_Bckp_Dir_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Opn_Select_Dir_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Opn_Log_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Opn_Error_File_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents About_Mnu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Norlator_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Pnl As System.Windows.Forms.Panel
    Friend WithEvents DeleteError_File_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLog_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DirectorySave_Lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StartOne_Bckp_Btn As System.Windows.Forms.Button
    Friend WithEvents CSV_Cbx As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateCSV_Mnu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenCSVDir_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Credits_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Format_Cbx As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Format_Txt As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PauseOnOff_Mnu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Contents_Mnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnCheckAll_Btn As System.Windows.Forms.PictureBox
    Friend WithEvents CheckAll_Btn As System.Windows.Forms.PictureBox
End Class
