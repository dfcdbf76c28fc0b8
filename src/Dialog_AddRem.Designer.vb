<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_AddRem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_AddRem))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_AppName = New System.Windows.Forms.Label()
        Me.ListBox_DselCTXSERVERS = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListBox_DselCTXWGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(312, 145)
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
        Me.OK_Button.TabIndex = 0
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
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(240, 40)
        Me.Label17.MinimumSize = New System.Drawing.Size(220, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(220, 21)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Worker Groups:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 40)
        Me.Label4.MinimumSize = New System.Drawing.Size(220, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 21)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Servers:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_AppName
        '
        Me.Label_AppName.AutoSize = True
        Me.Label_AppName.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_AppName.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AppName.Location = New System.Drawing.Point(10, 10)
        Me.Label_AppName.MinimumSize = New System.Drawing.Size(450, 19)
        Me.Label_AppName.Name = "Label_AppName"
        Me.Label_AppName.Size = New System.Drawing.Size(450, 23)
        Me.Label_AppName.TabIndex = 32
        Me.Label_AppName.Text = "Add"
        Me.Label_AppName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox_DselCTXSERVERS
        '
        Me.ListBox_DselCTXSERVERS.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_DselCTXSERVERS.CheckBoxes = True
        Me.ListBox_DselCTXSERVERS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListBox_DselCTXSERVERS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListBox_DselCTXSERVERS.LabelWrap = False
        Me.ListBox_DselCTXSERVERS.Location = New System.Drawing.Point(10, 60)
        Me.ListBox_DselCTXSERVERS.MinimumSize = New System.Drawing.Size(220, 69)
        Me.ListBox_DselCTXSERVERS.MultiSelect = False
        Me.ListBox_DselCTXSERVERS.Name = "ListBox_DselCTXSERVERS"
        Me.ListBox_DselCTXSERVERS.Size = New System.Drawing.Size(220, 69)
        Me.ListBox_DselCTXSERVERS.SmallImageList = Me.ImageList1
        Me.ListBox_DselCTXSERVERS.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_DselCTXSERVERS.TabIndex = 52
        Me.ListBox_DselCTXSERVERS.TabStop = False
        Me.ListBox_DselCTXSERVERS.UseCompatibleStateImageBehavior = False
        Me.ListBox_DselCTXSERVERS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "DelGroup.ico")
        Me.ImageList1.Images.SetKeyName(1, "wgroup.ico")
        '
        'ListBox_DselCTXWGroups
        '
        Me.ListBox_DselCTXWGroups.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_DselCTXWGroups.CheckBoxes = True
        Me.ListBox_DselCTXWGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListBox_DselCTXWGroups.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListBox_DselCTXWGroups.LabelWrap = False
        Me.ListBox_DselCTXWGroups.Location = New System.Drawing.Point(240, 60)
        Me.ListBox_DselCTXWGroups.MinimumSize = New System.Drawing.Size(220, 69)
        Me.ListBox_DselCTXWGroups.MultiSelect = False
        Me.ListBox_DselCTXWGroups.Name = "ListBox_DselCTXWGroups"
        Me.ListBox_DselCTXWGroups.Size = New System.Drawing.Size(220, 69)
        Me.ListBox_DselCTXWGroups.SmallImageList = Me.ImageList1
        Me.ListBox_DselCTXWGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBox_DselCTXWGroups.TabIndex = 53
        Me.ListBox_DselCTXWGroups.TabStop = False
        Me.ListBox_DselCTXWGroups.UseCompatibleStateImageBehavior = False
        Me.ListBox_DselCTXWGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 200
        '
        'Dialog_AddRem
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(469, 186)
        Me.Controls.Add(Me.ListBox_DselCTXWGroups)
        Me.Controls.Add(Me.ListBox_DselCTXSERVERS)
        Me.Controls.Add(Me.Label_AppName)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(485, 225)
        Me.Name = "Dialog_AddRem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dialog2"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_AppName As System.Windows.Forms.Label
    Friend WithEvents ListBox_DselCTXSERVERS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox_DselCTXWGroups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
