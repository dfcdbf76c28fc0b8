<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Props
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_Props))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TreeView_XA6Folders = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_DisplayName = New System.Windows.Forms.TextBox()
        Me.TextBox_ClientFolder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_StartMenuFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox_AddtoDesktop = New System.Windows.Forms.CheckBox()
        Me.CheckBox_AddtoStartMenu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LegAudio = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LegAudMin = New System.Windows.Forms.CheckBox()
        Me.ComboBox_EncryptionLevel = New System.Windows.Forms.ComboBox()
        Me.CheckBox_EncMin = New System.Windows.Forms.CheckBox()
        Me.CheckBox_WaitPrinter = New System.Windows.Forms.CheckBox()
        Me.CheckBox_SSLTLS = New System.Windows.Forms.CheckBox()
        Me.ListBox_selCTXWGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListBox_selCTXSERVERS = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(235, 540)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 13
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 14
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(5, 10)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(106, 19)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "Display Name:"
        '
        'TreeView_XA6Folders
        '
        Me.TreeView_XA6Folders.BackColor = System.Drawing.SystemColors.Control
        Me.TreeView_XA6Folders.ImageIndex = 0
        Me.TreeView_XA6Folders.ImageList = Me.ImageList1
        Me.TreeView_XA6Folders.Location = New System.Drawing.Point(5, 60)
        Me.TreeView_XA6Folders.Name = "TreeView_XA6Folders"
        Me.TreeView_XA6Folders.SelectedImageIndex = 0
        Me.TreeView_XA6Folders.Size = New System.Drawing.Size(375, 100)
        Me.TreeView_XA6Folders.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "wgroup.ico")
        Me.ImageList1.Images.SetKeyName(2, "DelGroup.ico")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Application Folder:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 19)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Worker Groups:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(195, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 19)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Servers:"
        '
        'TextBox_DisplayName
        '
        Me.TextBox_DisplayName.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DisplayName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_DisplayName.Location = New System.Drawing.Point(150, 10)
        Me.TextBox_DisplayName.MaxLength = 255
        Me.TextBox_DisplayName.Name = "TextBox_DisplayName"
        Me.TextBox_DisplayName.Size = New System.Drawing.Size(230, 26)
        Me.TextBox_DisplayName.TabIndex = 0
        '
        'TextBox_ClientFolder
        '
        Me.TextBox_ClientFolder.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_ClientFolder.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ClientFolder.Location = New System.Drawing.Point(5, 290)
        Me.TextBox_ClientFolder.MaxLength = 254
        Me.TextBox_ClientFolder.Name = "TextBox_ClientFolder"
        Me.TextBox_ClientFolder.Size = New System.Drawing.Size(375, 26)
        Me.TextBox_ClientFolder.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 270)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 19)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Client Folder:"
        '
        'TextBox_StartMenuFolder
        '
        Me.TextBox_StartMenuFolder.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_StartMenuFolder.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_StartMenuFolder.Location = New System.Drawing.Point(5, 370)
        Me.TextBox_StartMenuFolder.MaxLength = 254
        Me.TextBox_StartMenuFolder.Name = "TextBox_StartMenuFolder"
        Me.TextBox_StartMenuFolder.Size = New System.Drawing.Size(375, 26)
        Me.TextBox_StartMenuFolder.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 350)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 19)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "StartMenu Folder:"
        '
        'CheckBox_AddtoDesktop
        '
        Me.CheckBox_AddtoDesktop.AutoSize = True
        Me.CheckBox_AddtoDesktop.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_AddtoDesktop.Location = New System.Drawing.Point(195, 320)
        Me.CheckBox_AddtoDesktop.Name = "CheckBox_AddtoDesktop"
        Me.CheckBox_AddtoDesktop.Size = New System.Drawing.Size(161, 19)
        Me.CheckBox_AddtoDesktop.TabIndex = 6
        Me.CheckBox_AddtoDesktop.Text = "Add Shortcut to Desktop"
        Me.CheckBox_AddtoDesktop.UseVisualStyleBackColor = True
        '
        'CheckBox_AddtoStartMenu
        '
        Me.CheckBox_AddtoStartMenu.AutoSize = True
        Me.CheckBox_AddtoStartMenu.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_AddtoStartMenu.Location = New System.Drawing.Point(5, 320)
        Me.CheckBox_AddtoStartMenu.Name = "CheckBox_AddtoStartMenu"
        Me.CheckBox_AddtoStartMenu.Size = New System.Drawing.Size(175, 19)
        Me.CheckBox_AddtoStartMenu.TabIndex = 5
        Me.CheckBox_AddtoStartMenu.Text = "Add Shortcut to StartMenu"
        Me.CheckBox_AddtoStartMenu.UseVisualStyleBackColor = True
        '
        'CheckBox_LegAudio
        '
        Me.CheckBox_LegAudio.AutoSize = True
        Me.CheckBox_LegAudio.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_LegAudio.Location = New System.Drawing.Point(5, 400)
        Me.CheckBox_LegAudio.Name = "CheckBox_LegAudio"
        Me.CheckBox_LegAudio.Size = New System.Drawing.Size(136, 19)
        Me.CheckBox_LegAudio.TabIndex = 8
        Me.CheckBox_LegAudio.Text = "Enable Legacy Audio"
        Me.CheckBox_LegAudio.UseVisualStyleBackColor = True
        '
        'CheckBox_LegAudMin
        '
        Me.CheckBox_LegAudMin.AutoSize = True
        Me.CheckBox_LegAudMin.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_LegAudMin.Location = New System.Drawing.Point(195, 400)
        Me.CheckBox_LegAudMin.Name = "CheckBox_LegAudMin"
        Me.CheckBox_LegAudMin.Size = New System.Drawing.Size(155, 19)
        Me.CheckBox_LegAudMin.TabIndex = 9
        Me.CheckBox_LegAudMin.Text = "Minimum Requirement"
        Me.CheckBox_LegAudMin.UseVisualStyleBackColor = True
        '
        'ComboBox_EncryptionLevel
        '
        Me.ComboBox_EncryptionLevel.BackColor = System.Drawing.SystemColors.Control
        Me.ComboBox_EncryptionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EncryptionLevel.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_EncryptionLevel.FormattingEnabled = True
        Me.ComboBox_EncryptionLevel.Items.AddRange(New Object() {"Basic", "128-Bit Login Only (RC5)", "40-Bit (RC5)", "56-Bit (RC5)", "128-Bit (RC5)"})
        Me.ComboBox_EncryptionLevel.Location = New System.Drawing.Point(5, 430)
        Me.ComboBox_EncryptionLevel.Name = "ComboBox_EncryptionLevel"
        Me.ComboBox_EncryptionLevel.Size = New System.Drawing.Size(170, 26)
        Me.ComboBox_EncryptionLevel.TabIndex = 10
        '
        'CheckBox_EncMin
        '
        Me.CheckBox_EncMin.AutoSize = True
        Me.CheckBox_EncMin.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_EncMin.Location = New System.Drawing.Point(195, 430)
        Me.CheckBox_EncMin.Name = "CheckBox_EncMin"
        Me.CheckBox_EncMin.Size = New System.Drawing.Size(155, 19)
        Me.CheckBox_EncMin.TabIndex = 11
        Me.CheckBox_EncMin.Text = "Minimum Requirement"
        Me.CheckBox_EncMin.UseVisualStyleBackColor = True
        '
        'CheckBox_WaitPrinter
        '
        Me.CheckBox_WaitPrinter.AutoSize = True
        Me.CheckBox_WaitPrinter.Checked = True
        Me.CheckBox_WaitPrinter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_WaitPrinter.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_WaitPrinter.Location = New System.Drawing.Point(5, 490)
        Me.CheckBox_WaitPrinter.Name = "CheckBox_WaitPrinter"
        Me.CheckBox_WaitPrinter.Size = New System.Drawing.Size(286, 19)
        Me.CheckBox_WaitPrinter.TabIndex = 12
        Me.CheckBox_WaitPrinter.Text = "Start without waiting for printers to be created"
        Me.CheckBox_WaitPrinter.UseVisualStyleBackColor = True
        '
        'CheckBox_SSLTLS
        '
        Me.CheckBox_SSLTLS.AutoSize = True
        Me.CheckBox_SSLTLS.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_SSLTLS.Location = New System.Drawing.Point(5, 460)
        Me.CheckBox_SSLTLS.Name = "CheckBox_SSLTLS"
        Me.CheckBox_SSLTLS.Size = New System.Drawing.Size(181, 19)
        Me.CheckBox_SSLTLS.TabIndex = 31
        Me.CheckBox_SSLTLS.Text = "Enable SSL and TLS Protocols"
        Me.CheckBox_SSLTLS.UseVisualStyleBackColor = True
        '
        'ListBox_selCTXWGroups
        '
        Me.ListBox_selCTXWGroups.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_selCTXWGroups.CheckBoxes = True
        Me.ListBox_selCTXWGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListBox_selCTXWGroups.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListBox_selCTXWGroups.LabelWrap = False
        Me.ListBox_selCTXWGroups.Location = New System.Drawing.Point(5, 190)
        Me.ListBox_selCTXWGroups.MinimumSize = New System.Drawing.Size(185, 69)
        Me.ListBox_selCTXWGroups.MultiSelect = False
        Me.ListBox_selCTXWGroups.Name = "ListBox_selCTXWGroups"
        Me.ListBox_selCTXWGroups.Size = New System.Drawing.Size(185, 69)
        Me.ListBox_selCTXWGroups.SmallImageList = Me.ImageList1
        Me.ListBox_selCTXWGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_selCTXWGroups.TabIndex = 50
        Me.ListBox_selCTXWGroups.TabStop = False
        Me.ListBox_selCTXWGroups.UseCompatibleStateImageBehavior = False
        Me.ListBox_selCTXWGroups.View = System.Windows.Forms.View.List
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 230
        '
        'ListBox_selCTXSERVERS
        '
        Me.ListBox_selCTXSERVERS.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_selCTXSERVERS.CheckBoxes = True
        Me.ListBox_selCTXSERVERS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListBox_selCTXSERVERS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListBox_selCTXSERVERS.LabelWrap = False
        Me.ListBox_selCTXSERVERS.Location = New System.Drawing.Point(195, 190)
        Me.ListBox_selCTXSERVERS.MinimumSize = New System.Drawing.Size(185, 69)
        Me.ListBox_selCTXSERVERS.MultiSelect = False
        Me.ListBox_selCTXSERVERS.Name = "ListBox_selCTXSERVERS"
        Me.ListBox_selCTXSERVERS.Size = New System.Drawing.Size(185, 69)
        Me.ListBox_selCTXSERVERS.SmallImageList = Me.ImageList1
        Me.ListBox_selCTXSERVERS.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_selCTXSERVERS.TabIndex = 51
        Me.ListBox_selCTXSERVERS.TabStop = False
        Me.ListBox_selCTXSERVERS.UseCompatibleStateImageBehavior = False
        Me.ListBox_selCTXSERVERS.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 230
        '
        'Dialog_Props
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(384, 581)
        Me.Controls.Add(Me.ListBox_selCTXSERVERS)
        Me.Controls.Add(Me.ListBox_selCTXWGroups)
        Me.Controls.Add(Me.CheckBox_SSLTLS)
        Me.Controls.Add(Me.CheckBox_WaitPrinter)
        Me.Controls.Add(Me.CheckBox_EncMin)
        Me.Controls.Add(Me.ComboBox_EncryptionLevel)
        Me.Controls.Add(Me.CheckBox_LegAudio)
        Me.Controls.Add(Me.CheckBox_LegAudMin)
        Me.Controls.Add(Me.CheckBox_AddtoStartMenu)
        Me.Controls.Add(Me.CheckBox_AddtoDesktop)
        Me.Controls.Add(Me.TextBox_StartMenuFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_ClientFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_DisplayName)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView_XA6Folders)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_Props"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Application Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TreeView_XA6Folders As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TextBox_DisplayName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ClientFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_StartMenuFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_AddtoDesktop As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_AddtoStartMenu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LegAudio As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LegAudMin As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_EncryptionLevel As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_EncMin As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WaitPrinter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_SSLTLS As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_selCTXWGroups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox_selCTXSERVERS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

End Class
