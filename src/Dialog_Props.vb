Imports System.Collections.ObjectModel
Imports System.Management.Automation
Imports System.Text.RegularExpressions


Public Class Dialog_Props

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If TextBox_DisplayName.Text.Length = 0 Then
            MsgBox("You must enter a Display Name.", MsgBoxStyle.Information)
            TextBox_DisplayName.Select()
            Exit Sub
        End If

        ' check to make sure XenApp Displayname is unique
        Dim appfolderpath As String = ""

        ' SelectedNode is Nothing when no folder is picked; the path then stays empty and the
        ' check falls back to the Applications root.
        Try
            ' get the selected XA6FolderPath
            appfolderpath = TreeView_XA6Folders.SelectedNode.Name.ToString
        Catch ex As Exception
        End Try

        If Not appfolderpath.Length = 0 Then
            ' run PoSH
            Form1.PowerShellHost.AddScript("Get-XAApplication -FolderPath " & Chr(34) & appfolderpath.ToString & Chr(34))
        Else
            Form1.PowerShellHost.AddScript("Get-XAApplication -FolderPath Applications")
        End If

        Dim results As Collection(Of PSObject) = Form1.PowerShellHost.Invoke()
        ' The shared pipeline keeps its commands after Invoke, so they are cleared here or the
        ' next AddScript would run this query again.
        Form1.PowerShellHost.Commands.Clear()

        Dim member As PSObject
        Dim myapp As String

        ' Names are compared case-insensitively, and only against applications in the chosen
        ' folder.
        For Each member In results
            myapp = LCase(member.Members("DisplayName").Value.ToString)
            If myapp.Equals(LCase(TextBox_DisplayName.Text.ToString)) Then
                MsgBox("An application with the Display Name: " & Chr(34) & TextBox_DisplayName.Text.ToString & Chr(34) & " ,exists already. Please choose another name", MsgBoxStyle.Information)
                TextBox_DisplayName.Select()
                Exit Sub
            End If
        Next

        ' make sure they selected at least one XenApp Worker Group or XenApp Server
        Dim counter As Integer

        ' check to see if they selected any worker groups
        counter = 0
        Dim litem As ListViewItem

        ' The counter only records whether anything is checked; servers are scanned only when no
        ' worker group is.
        For Each litem In ListBox_selCTXWGroups.Items
            If litem.Checked Then
                counter = counter + 1
                Exit For
            End If
        Next
        ' check to see if they selected any servers
        If counter = 0 Then

            For Each litem In ListBox_selCTXSERVERS.Items
                If litem.Checked Then
                    counter = counter + 1
                    Exit For
                End If
            Next
        End If
        If counter = 0 Then
            MsgBox("You must select at least one XenApp Server or Worker Group.", MsgBoxStyle.Information)
            Exit Sub
        End If
        TextBox_ClientFolder.Text = stripchars(TextBox_ClientFolder.Text)
        TextBox_StartMenuFolder.Text = stripchars(TextBox_StartMenuFolder.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_Props_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Index 0 is "Basic", the default encryption level.
        ComboBox_EncryptionLevel.SelectedIndex = 0
        getappname()
        getappfolders()
        getworkergroups()
    End Sub
    Function getappname()
        ' A node must be selected in Form1.TreeView_AppV before this dialog loads.
        TextBox_DisplayName.Text = Form1.stripchars(Form1.TreeView_AppV.SelectedNode.Text.ToString)
    End Function
    Function getappfolders()
        'Load XA6Folders TreeView
        Dim tnode As TreeNode
        Try
            TreeView_XA6Folders.Nodes.Clear()
        Catch ex As Exception
        End Try
        TreeView_XA6Folders.Nodes.Clear()

        Dim XAFolderPath As String
        Dim folder As String

        ' get all the XA folders and add the Applications root to the Treeview
        Form1.PowerShellHost.AddScript("Get-XAFolder")
        Dim results As Collection(Of PSObject) = Form1.PowerShellHost.Invoke()
        Form1.PowerShellHost.Commands.Clear()

        ' process it
        Dim member As PSObject
        Dim strFolder As String

        For Each member In results
            strFolder = member.Members("FolderPath").Value.ToString
            ' The root node's Name must be exactly "Applications", because the folder loop below
            ' looks parents up by that name.
            If strFolder = "Applications" Then
                tnode = New TreeNode("Applications")
                TreeView_XA6Folders.Nodes.Add(tnode)
                tnode.Text = "Applications"
                tnode.Name = "Applications"
                tnode.ImageIndex = 0
                tnode.SelectedImageIndex = 0
                tnode.Tag = "AppFolder"
            End If
        Next member

        ' Returns a listing of all the XA folders below Applications
        Form1.PowerShellHost.AddScript("Get-XAFolder Applications -Recurse")
        results = Form1.PowerShellHost.Invoke()
        Form1.PowerShellHost.Commands.Clear()

        For Each member In results

            ' get the XAFolderPath for the next folder
            XAFolderPath = member.Members("FolderPath").Value.ToString
            folder = XAFolderPath

            ' search the treeview to find the parent folder node and add our new folder in correct location (we use the full
            ' path to find the parent folder because two folders might have the same name)
            If InStrRev(folder, "/") > 1 Then
                folder = Mid(folder, 1, InStrRev(folder, "/") - 1)
            Else
                folder = "Applications"
            End If

            ' Find matches on the full path stored in Name and returns an empty array when no node
            ' has it, so each parent must already be in the tree before its child is added.
            tnode = TreeView_XA6Folders.Nodes.Find(folder, True)(0).Nodes.Add(XAFolderPath)
            tnode.Name = XAFolderPath
            ' Only the last path segment is shown, e.g. "Applications/Office/Word" shows "Word";
            ' with no slash InStrRev returns 0 and the whole path is kept.
            tnode.Text = Mid(XAFolderPath, InStrRev(XAFolderPath, "/") + 1)
            tnode.ImageIndex = 0
            tnode.SelectedImageIndex = 0
            tnode.Tag = "AppFolder"
        Next

    End Function
    Function getworkergroups()
        '' get workergroups and servers
        Form1.PowerShellHost.AddScript("Get-XAWorkerGroup")
        Dim results As Collection(Of PSObject) = Form1.PowerShellHost.Invoke()
        Form1.PowerShellHost.Commands.Clear()
        ListBox_selCTXWGroups.Items.Clear()

        Dim member As PSObject
        For Each member In results
            ListBox_selCTXWGroups.Items.Add(member.Members("WorkerGroupName").Value.ToString, 1)
        Next member

        Form1.PowerShellHost.AddScript("Get-XAServer")
        results = Form1.PowerShellHost.Invoke()
        Form1.PowerShellHost.Commands.Clear()
        ListBox_selCTXSERVERS.Items.Clear()

        For Each member In results
            ListBox_selCTXSERVERS.Items.Add(member.Members("ServerName").Value.ToString, 2)
        Next member
    End Function

    ''' <summary>
    ''' The loop covers only root nodes, so makewhite resets every deeper level recursively.
    ''' </summary>
    Private Sub TreeView_XA6Folders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_XA6Folders.AfterSelect
        ' turn off background highlight color for all nodes
        For Each tnode As TreeNode In TreeView_XA6Folders.Nodes
            tnode.BackColor = SystemColors.Control
            makewhite(tnode)
        Next
        ' Change the BackColor for the selected node
        TreeView_XA6Folders.SelectedNode.BackColor = Color.LightBlue
        ' Kept for the publisher: Mono drops the selection once the closed dialog's handles go.
        TreeView_XA6Folders.Tag = TreeView_XA6Folders.SelectedNode.Name
    End Sub
    Sub makewhite(ByVal anode As TreeNode)
        For Each tnode As TreeNode In anode.Nodes
            tnode.BackColor = SystemColors.Control
            makewhite(tnode)
        Next
    End Sub
    ''' <summary>
    ''' Returns a new string and leaves the argument unchanged, e.g. "My.App (x64)" becomes "MyApp
    ''' x64".
    ''' </summary>
    Function stripchars(ByVal mystring As String)

        'remove each unsafe character, including chr(34), from mystring
        mystring = Regex.Replace(mystring, "[/;:#.*?=<>|()']", String.Empty)
        mystring = Replace(mystring, "[", String.Empty)
        mystring = Replace(mystring, "]", String.Empty)
        mystring = Replace(mystring, Chr(34), String.Empty)
        Return (mystring)
    End Function

    Private Sub CheckBox_LegAudMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_LegAudMin.CheckedChanged
        ' Minimum requirement forces legacy audio on and locks it; unchecking unlocks it but
        ' leaves it checked.
        If CheckBox_LegAudMin.CheckState = CheckState.Checked Then
            CheckBox_LegAudio.CheckState = CheckState.Checked
            CheckBox_LegAudio.Enabled = False
        Else
            CheckBox_LegAudio.Enabled = True
        End If
    End Sub
End Class
