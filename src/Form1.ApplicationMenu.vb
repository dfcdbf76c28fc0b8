Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Management.Automation
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits Form

    Dim success As Object


    Function SyncApps(ByVal str_silent As String)
        Dim app_ps_col As Collection(Of PSObject)
        Dim app_ps As PSObject

        Dim app_ps_Members As PSMemberInfoCollection(Of PSMemberInfo)


        Dim AppID, Browsername, AppDesc As String

        Logit("Synchronising Applications " & vbCrLf & vbCrLf)

        Cursor = Cursors.AppStarting

        'Create a collection of all published Applications.
        PowerShellHost.AddScript("Get-XAApplication -BrowserName XAppV*")
        app_ps_col = PowerShellHost.Invoke()
        PowerShellHost.Commands.Clear()

        For Each app_ps In app_ps_col

            app_ps_Members = app_ps.Members

            'Read Current Published Application Details
            AppID = app_ps_Members("ApplicationId").Value.ToString
            AppDesc = app_ps_Members("Description").Value.ToString
            ' The package name is the text after the last ":" and before the last "_". For
            ' example, a description "App:Office_2" gives AppPkgID "Office" and AppPkgVerID "2".
            ' With no ":", the whole description is used. A description with no "_" after its
            ' last ":" names no package, so that application and its accounts are left as they are.
            Dim AppPkgID As String = Mid(AppDesc, InStrRev(AppDesc, ":") + 1)
            If InStr(AppPkgID, "_") = 0 Then Continue For
            AppPkgID = Mid(AppPkgID, 1, InStrRev(AppPkgID, "_") - 1)
            Dim AppPkgVerID As String = Mid(AppDesc, InStrRev(AppDesc, "_") + 1)
            Browsername = app_ps_Members("Browsername").Value.ToString

            Logit(vbCrLf & "Updating AppID: " & AppID & "    DisplayName: " & app_ps_Members("DisplayName").Value.ToString)

            'Remove All Account Entitlements
            PowerShellHost.AddScript("get-xaapplicationreport -browsername " & QuotePS(Browsername) & " | ForEach-Object accounts | foreach-object AccountDisplayName")

            ' The current entitlements are all removed before the App-V ones are added. Any
            ' account in both lists therefore ends up present, and accounts found only on the
            ' published application are dropped.
            Dim pubacc_ps_col_all As Collection(Of PSObject) = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            ' Invoke is called only when at least one command was queued.
            If pubacc_ps_col_all.Count > 0 Then


                For Each pubacc_item As PSObject In pubacc_ps_col_all

                    Logit("Removing """ & pubacc_item.ToString() & """")

                    PowerShellHost.AddScript("Remove-XAApplicationAccount -browsername " & QuotePS(Browsername) & " -Accounts " & QuotePS(pubacc_item.ToString))

                Next

                ' Every queued removal runs in one Invoke, so one flag covers the whole batch. Any
                ' exception, including a warning turned into a failure, is swallowed and only
                ' logged as "False".
                success = "False"
                Try
                    PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                ' Commands are cleared after each Invoke, whether it succeeded or not. Otherwise
                ' the next AddScript would add to, and rerun, this batch.
                PowerShellHost.Commands.Clear()
                Logit("Operation completed: " & success)

            End If

            'Get Assigned Server Account Entitlement
            AppV_ps.AddScript("Get-AppVserverpackage -PackageId " & QuotePS(AppPkgID))
            Dim AppvServ_ps_col As Collection(Of PSObject) = AppV_ps.Invoke()
            AppV_ps.Commands.Clear()

            For Each app As PSObject In AppvServ_ps_col

                ' A package ID can return several versions. Entitlements are copied only from the
                ' version whose Id equals the number after the last "_" in the description.
                If app.Members("Id").Value.ToString = AppPkgVerID Then

                    Dim PackageGuid As String = app.Members("PackageGuid").Value.ToString
                    Dim VersionGuid As String = app.Members("VersionGuid").Value.ToString

                    AppV_ps.AddScript("Get-AppVserverpackage -PackageId " & QuotePS(PackageGuid) & " -VersionID " & QuotePS(VersionGuid) & " | foreach-object Entitlements")

                    Dim ent_ps_col As Collection(Of PSObject) = AppV_ps.Invoke()
                    AppV_ps.Commands.Clear()

                    If ent_ps_col.Count > 0 Then

                        For Each accounts_item As PSObject In ent_ps_col

                            Logit("Adding """ & accounts_item.Members("GroupName").Value.ToString & """")

                            ' Each App-V entitlement group name is added as an account on the
                            ' published application.
                            PowerShellHost.AddScript("Add-XAApplicationAccount -browsername " & QuotePS(Browsername) & " -Accounts " & QuotePS(accounts_item.Members("GroupName").Value.ToString))
                        Next

                        success = "False"
                        Try
                            PowerShellHost.Invoke()
                            success = "True"
                        Catch ex As Exception
                        End Try

                        PowerShellHost.Commands.Clear()
                        Logit("Operation completed: " & success)


                    End If
                End If
            Next

        Next

        ' Only the exact string "False" rebuilds the tree and shows the completion message. Any
        ' other value runs silently.
        If str_silent = "False" Then
            buildCXtree()
            MsgBox("Synchronisation complete.", MsgBoxStyle.Information)
        End If

        Cursor = Cursors.Default


    End Function

    Private Function QuotePS(ByVal value As String) As String
        'Wraps a value as a literal PowerShell string so that it is passed as data only.
        If value Is Nothing Then value = ""
        ' Single quotes inside the value are doubled, so O'Brien becomes 'O''Brien'. A null value
        ' becomes ''.
        Return "'" & System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(value) & "'"
    End Function


    Sub AddSrv()
        Dim AppName, AppNodeName, PubAppID As String
        Dim coll As Collection(Of PSObject)

        ' This is a probe. With no selected node it throws, and the method exits without doing
        ' anything.
        Try
            TreeView_XA6Farm.SelectedNode.Name.ToString()

        Catch ex As Exception
            Exit Sub
        End Try

        If TreeView_XA6Farm.SelectedNode.Tag = "Application" Then

            Try
                ' Disposing the previous dialog makes the next reference to Dialog_AddRem build a
                ' fresh default instance, so no earlier state carries over.
                Dialog_AddRem.Dispose()
            Catch ex As Exception

            End Try

            With TreeView_XA6Farm.SelectedNode()
                AppNodeName = .Name.ToString()
                AppName = .Text.ToString()
                ' The application ID is taken from the label, so it must already hold the ID of
                ' the selected node.
                PubAppID = Label_CTXAPPID.Text.ToString()
            End With

            'Configure Dialog Box
            Dialog_AddRem.Text = "Add Server / Worker Group"
            Dialog_AddRem.Label_AppName.Text = "Add """ & AppName & """ to"
            Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Clear()
            Dialog_AddRem.ListBox_DselCTXWGroups.Items.Clear()

            'Get Citrix Servers and add to list.
            PowerShellHost.AddScript("Get-XAServer | ForEach-Object ServerName")
            coll = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()
            For Each item As PSObject In coll

                ' Only servers not already listed for the application are offered.
                ' FindItemWithText matches the whole text of an item here, ignoring case; given a
                ' start index it throws on an empty list, so that is tested first.
                If ListBox_CTXSERVERS.Items.Count = 0 OrElse IsNothing(ListBox_CTXSERVERS.FindItemWithText(item.ToString, False, 0, False)) Then
                    ' Image index 0 marks servers and 1 marks worker groups in the dialog lists.
                    Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Add(item.ToString, 0)
                End If
            Next

            'Get Citrix Worker groups and add to list
            PowerShellHost.AddScript("Get-XAWorkerGroup | ForEach-Object WorkerGroupName")
            coll = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()
            For Each item As PSObject In coll
                If ListBox_CTXWGroups.Items.Count = 0 OrElse IsNothing(ListBox_CTXWGroups.FindItemWithText(item.ToString, False, 0, False)) Then
                    Dialog_AddRem.ListBox_DselCTXWGroups.Items.Add(item.ToString, 1)
                End If
            Next

            'Check that we actually have something to assign.
            If Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Count = 0 And Dialog_AddRem.ListBox_DselCTXWGroups.Items.Count = 0 Then
                MsgBox("There are no more Servers or Worker Groups that may be assigned to this application", MsgBoxStyle.Information)
                Exit Sub
            End If


            'Display the Dialog box and selection options
            If Dialog_AddRem.ShowDialog() = DialogResult.Cancel Then
                Dialog_AddRem.Dispose()
                Exit Sub
            End If

            LogFile()
            Logit("Adding Servers or Worker Groups to a Published App")


            'Process the selected items. Servers first......
            For Each item As ListViewItem In Dialog_AddRem.ListBox_DselCTXSERVERS.Items

                If item.Checked Then
                    Logit("Adding Server: " & item.Text.ToString)
                    ' The application ID is passed positionally. All checked servers are queued
                    ' and run in a single Invoke.
                    PowerShellHost.AddScript("Add-XAApplicationServer " & QuotePS(PubAppID) & " -ServerNames " & QuotePS(item.Text.ToString))
                End If
            Next

            'To work around an issue with Powershell, a warning message will cause the script to fail (see article CTX135668).
            ' Runs only when an item was ticked, so an empty pipeline is not logged as a failure.
            If Dialog_AddRem.ListBox_DselCTXSERVERS.CheckedItems.Count > 0 Then
                success = "False"
                Try
                    coll = PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                PowerShellHost.Commands.Clear()
                Logit("Operation completed: " & success)
            End If

            'Followed by the Worker Groups.....
            For Each item As ListViewItem In Dialog_AddRem.ListBox_DselCTXWGroups.Items
                If item.Checked Then
                    Logit("Adding Worker Group: " & item.Text.ToString)
                    PowerShellHost.AddScript("Add-XAApplicationWorkerGroup " & QuotePS(PubAppID) & " -WorkerGroupNames " & QuotePS(item.Text.ToString))
                End If
            Next

            'To work around an issue with Powershell, a warning message will cause the script to fail (see article CTX135668).
            ' Runs only when an item was ticked, so an empty pipeline is not logged as a failure.
            If Dialog_AddRem.ListBox_DselCTXWGroups.CheckedItems.Count > 0 Then
                success = "False"
                Try
                    coll = PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                PowerShellHost.Commands.Clear()
                Logit("Operation completed: " & success)
            End If

            buildCXtree()
            ' The tree is rebuilt, so the application is reselected by its node Name, which is the
            ' application id. If no node matches, node(0) throws.
            Dim node As TreeNode() = TreeView_XA6Farm.Nodes.Find(AppNodeName, True)
            TreeView_XA6Farm.SelectedNode = node(0)
            TreeView_XA6Farm.Select()

            Dialog_AddRem.Dispose()

        End If

    End Sub

    Sub RemSrv()
        Dim AppName, AppNodeName, PubAppID As String

        Try
            TreeView_XA6Farm.SelectedNode.Name.ToString()

        Catch ex As Exception
            Exit Sub
        End Try

        If TreeView_XA6Farm.SelectedNode.Tag = "Application" Then

            Try
                Dialog_AddRem.Dispose()
            Catch ex As Exception

            End Try

            With TreeView_XA6Farm.SelectedNode()
                AppNodeName = .Name.ToString()
                AppName = .Text.ToString()
                PubAppID = Label_CTXAPPID.Text.ToString()

            End With

            'Configure Dialog Box

            Dialog_AddRem.Text = "Remove Server / Worker Group"
            Dialog_AddRem.Label_AppName.Text = "Remove """ & AppName & """ from"
            Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Clear()
            Dialog_AddRem.ListBox_DselCTXWGroups.Items.Clear()

            'Add the Applications assigned Servers to the ListBox.
            For Each item As ListViewItem In ListBox_CTXSERVERS.Items
                Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Add(item.Text.ToString, 0)
            Next

            'Add the Applications assigned Worker Groups to the ListBox.
            For Each item As ListViewItem In ListBox_CTXWGroups.Items
                Dialog_AddRem.ListBox_DselCTXWGroups.Items.Add(item.Text.ToString, 1)
            Next

            'Check that we actually have something to remove.
            If Dialog_AddRem.ListBox_DselCTXSERVERS.Items.Count = 0 And Dialog_AddRem.ListBox_DselCTXWGroups.Items.Count = 0 Then
                MsgBox("There are no Servers or Worker Groups that may be removed.", MsgBoxStyle.Information)
                Dialog_AddRem.Dispose()
                Exit Sub
            End If

            'Display the Dialog box and selection options
            If Dialog_AddRem.ShowDialog() = DialogResult.Cancel Then
                Dialog_AddRem.Dispose()
                Exit Sub
            End If

            LogFile()
            Logit("Removing Servers or Worker Groups from a Published App")


            'Process the selected items. Servers first......
            For Each item As ListViewItem In Dialog_AddRem.ListBox_DselCTXSERVERS.Items

                If item.Checked Then
                    Logit("Removing Server: " & item.Text.ToString)
                    PowerShellHost.AddScript("Remove-XAApplicationServer " & QuotePS(PubAppID) & " -ServerNames " & QuotePS(item.Text.ToString))
                End If
            Next

            'To work around an issue with Powershell, a warning message will cause the script to fail (see article CTX135668).
            ' Runs only when an item was ticked, so an empty pipeline is not logged as a failure.
            If Dialog_AddRem.ListBox_DselCTXSERVERS.CheckedItems.Count > 0 Then
                success = "False"
                Try
                    PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                PowerShellHost.Commands.Clear()
                Logit("Operation completed: " & success)
            End If


            'Now the Worker Groups.....
            For Each item As ListViewItem In Dialog_AddRem.ListBox_DselCTXWGroups.Items
                If item.Checked Then
                    Logit("Removing Worker Group: " & item.Text.ToString)
                    PowerShellHost.AddScript("Remove-XAApplicationWorkerGroup " & QuotePS(PubAppID) & " -WorkerGroupNames " & QuotePS(item.Text.ToString))
                End If
            Next

            'To work around an issue with Powershell, a warning message will cause the script to fail (see article CTX135668).
            ' Runs only when an item was ticked, so an empty pipeline is not logged as a failure.
            If Dialog_AddRem.ListBox_DselCTXWGroups.CheckedItems.Count > 0 Then
                success = "False"
                Try
                    PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                PowerShellHost.Commands.Clear()
                Logit("Operation completed: " & success)
            End If

            buildCXtree()
            Dim node As TreeNode() = TreeView_XA6Farm.Nodes.Find(AppNodeName, True)
            TreeView_XA6Farm.SelectedNode = node(0)
            TreeView_XA6Farm.Select()

        End If
    End Sub

    Sub DeletePubApp()

        Dim AppName, AppNodeName, PubAppID, ParentNodeName As String

        Try
            TreeView_XA6Farm.SelectedNode.Name.ToString()

        Catch ex As Exception
            Exit Sub
        End Try

        If TreeView_XA6Farm.SelectedNode.Tag = "Application" Then

            With TreeView_XA6Farm.SelectedNode()
                AppNodeName = .Name.ToString()
                AppName = .Text.ToString()
                ' The parent name is captured now because the application node disappears when the
                ' tree is rebuilt after deletion.
                ParentNodeName = .Parent.Name.ToString()
                PubAppID = Label_CTXAPPID.Text.ToString()
            End With

            ' The entry is logged before confirmation, so a cancelled delete also appears in the
            ' log, followed by "Cancelled".
            LogFile()
            Logit("Deleting Application: " & AppName & " Application ID: " & PubAppID)

            If MsgBox("Are you sure that you want to delete " & AppName & "?", MsgBoxStyle.OkCancel, "Delete Application") = vbOK Then

                PowerShellHost.AddScript("Remove-XAApplication " & QuotePS(PubAppID))
                success = "False"
                Try
                    PowerShellHost.Invoke()
                    success = "True"
                Catch ex As Exception
                End Try

                PowerShellHost.Commands.Clear()
                Logit("Operation Completed: " & success)


                ' The tree is rebuilt and the parent shown only when Remove-XAApplication raised
                ' no exception.
                If success = "True" Then

                    buildCXtree()

                    'Show the Parent node after the application has been deleted.
                    Dim node As TreeNode() = TreeView_XA6Farm.Nodes.Find(ParentNodeName, True)
                    TreeView_XA6Farm.SelectedNode = node(0)
                    TreeView_XA6Farm.Select()

                    node(0).Expand()

                    MsgBox("""" & AppName & """ deleted successfully.", MsgBoxStyle.Information)
                Else
                    MsgBox("Failed to delete """ & AppName & """", MsgBoxStyle.Information)

                End If

            Else
                Logit("Cancelled")
            End If

        End If
    End Sub


    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click
        DeletePubApp()
    End Sub

    Private Sub AddServerWorkerGroupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddServerWorkerGroupToolStripMenuItem.Click
        AddSrv()
    End Sub

    Private Sub RemoveServerWorkerGroupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveServerWorkerGroupToolStripMenuItem.Click
        RemSrv()
    End Sub

    Private Sub FindAppVPackageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindAppVPackageToolStripMenuItem.Click
        'Makes a call to the function that builds the Command console to locate App-V packages.

        If LCase(Label_CTXCOmm.Text).StartsWith("xdappvlauncher") = True Then
            FindPackage()
        Else
            MsgBox("This application is not related to an App-V package.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1.Click
        LogFile()
        Cursor = Cursors.WaitCursor
        ' "False" requests the tree rebuild and completion message. SyncApps changes the cursor
        ' itself, so it is reset to Default again here.
        SyncApps("False")
        Cursor = Cursors.Default
        Logit("Synchronisation Complete")
    End Sub

    Function geticon(ByVal str_icon As String)
        'converts an image file to base64 and displays it in a picturebox
        currenticon = ""
        PictureBox_appicon.Image = Nothing

        Try
            ' This constructor reads icon files only. Any other file throws, leaving currenticon
            ' empty for the fallback below.
            Dim appIcon As New Icon(str_icon, 32, 32)
            currenticon = ConvertToBase64String(appIcon)
            PictureBox_appicon.Image = appIcon.ToBitmap
            appIcon.Dispose()
        Catch ex As Exception
        End Try


        'If it isn't an ICON that we were looking it, try another method to try and extract it.....
        'Usually works with .bmp, .jpg, .png etc....
        If currenticon.Length = 0 Then

            Dim f As FileInfo = New FileInfo(str_icon)
            ' Comparing a String with Nothing treats Nothing as "", so files without an extension
            ' skip the fallback.
            If Not f.Extension = Nothing Then
                Try
                    ' ExtractAssociatedIcon returns the shell icon for the file, which is then
                    ' resized to 32x32.
                    Dim shellIcon As Icon = Icon.ExtractAssociatedIcon(f.FullName)
                    Dim myIcon As Icon = New Icon(shellIcon, 32, 32)
                    Dim icoBmp As Bitmap = myIcon.ToBitmap
                    PictureBox_appicon.Image = icoBmp
                    ' FromHandle does not own GetHicon's handle, so it is destroyed below.
                    Dim hIcon As IntPtr = icoBmp.GetHicon
                    Dim ConvIcon As Icon = Drawing.Icon.FromHandle(hIcon)
                    currenticon = ConvertToBase64String(ConvIcon)

                    shellIcon.Dispose()
                    myIcon.Dispose()
                    ConvIcon.Dispose()
                    DestroyIcon(hIcon.ToInt32)

                Catch ex As Exception

                End Try
            End If
        End If

    End Function

    ''' <summary>
    ''' The icon saved in .ico format, as Base64 text.
    ''' </summary>
    Function ConvertToBase64String(ByVal value As Icon)
        Using memoryStream As New MemoryStream
            value.Save(memoryStream)
            Return Convert.ToBase64String(memoryStream.ToArray)
        End Using
    End Function

    Function imagetobase64string(ByVal img As Image, ByVal format As ImageFormat) As String
        Using m As New MemoryStream
            img.Save(m, format)
            Return Convert.ToBase64String(m.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Reads the ProgID from the default value of HKCR\.ext, then the default value of
    ''' HKCR\ProgID\DefaultIcon. If either key or value is missing, the Boolean False comes back
    ''' converted to the string "False".
    ''' </summary>
    Function GetRegisteredApplication(ByVal FileExtension As String) As String
        'Retrieve the application that is set as the default for opening a file extension
        Try
            Dim dotExtension As String
            ' Both "txt" and ".txt" are accepted.
            If FileExtension.StartsWith(".") Then
                dotExtension = FileExtension
            Else
                dotExtension = "." & FileExtension
            End If
            'Find the Application that is registered for this file type
            Dim programName As String
            Dim iconloc As String
            Dim regKey As Microsoft.Win32.RegistryKey
            Try
                regKey = Registry.ClassesRoot
                With regKey.OpenSubKey(dotExtension)
                    programName = .GetValue(Nothing).ToString()
                    'Close the key of the first file extension
                    .Close()
                End With
            Catch
                Return False
            End Try
            'Get the icon location
            Try
                With regKey.OpenSubKey(programName & "\DefaultIcon")
                    iconloc = .GetValue(Nothing).ToString()
                    'Close the key to programName
                    .Close()
                End With
            Catch
                Return False
            End Try

            'Return the icon location
            Return iconloc
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns the program of the ProgID's shell\runas\command value: the text inside its first
    ''' pair of quotes, or else its first space-separated token. For example, C:\x\app.exe "%1"
    ''' gives C:\x\app.exe, and "C:\Program Files\app.exe" "%1" gives C:\Program Files\app.exe.
    ''' An empty extension or a missing key returns "".
    ''' </summary>
    Function GetAssociatedProgram(ByVal FileExtension As String) As String
        Dim programName As String
        Dim reg As Microsoft.Win32.RegistryKey = Registry.ClassesRoot
        Dim regKeyApp As Microsoft.Win32.RegistryKey = Registry.ClassesRoot
        Try
            If Not FileExtension.Substring(0, 1) = "." Then
                FileExtension = "." & FileExtension
            End If
            reg = reg.OpenSubKey(FileExtension.Trim())
            programName = reg.GetValue("")
            regKeyApp = regKeyApp.OpenSubKey(programName & "\shell\runas\command")
            Dim vals() As String = Split(regKeyApp.GetValue(Nothing), """")

            If vals.Length > 1 AndAlso vals(0).Trim().Length = 0 Then vals = {vals(1)} Else vals = Split(regKeyApp.GetValue(Nothing), " ")
            regKeyApp.Close() : reg.Close()
            ' If the first token is blank, the function falls through and returns Nothing.
            If vals(0).Trim().Length > 0 Then
                Return vals(0).ToString
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Extract an icon
    Function xtracticon(ByVal lpszfile As String, ByVal niconindex As Integer) As Icon
        ' ExtractIcon returns an icon handle, or 0 when none is found. In that case this function
        ' returns Nothing.
        Dim retVal As Integer = ExtractIcon(Me.Handle.ToInt32(), lpszfile, niconindex)
        If retVal > 0 Then
            Dim ptrIcon As IntPtr = New IntPtr(retVal)
            ' The extracted icon is resized to 16x16.
            Dim retIcon As New Icon(Drawing.Icon.FromHandle(ptrIcon), 16, 16)
            ' The resized icon has a handle of its own, so the extracted one is released.
            DestroyIcon(retVal)
            Return retIcon
        End If
    End Function


    Private Sub TextBox_XenAppDC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_XenAppDC.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cursor = Cursors.WaitCursor
            MakeXAConn()
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TextBox_AppVMgmtSvr_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_AppVMgmtSvr.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cursor = Cursors.WaitCursor
            MakeAppVConn()
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PropertiesToolStripMenuItem.Click
        GetpropNode(searchnode)
    End Sub

    Function GetpropNode(ByVal node As String)

        ' Find searches every level by node Name. If nothing matches, the array is empty and n(0)
        ' throws.
        Dim n As TreeNode() = TreeView_XA6Farm.Nodes.Find(node, True)
        TreeView_XA6Farm.SelectedNode = n(0)
        TreeView_XA6Farm.Select()

    End Function

    Private Sub Button_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_About.Click
        Dim strVersion As String = "Product Version: " & Me.ProductVersion.ToString
        Dialog_About.Label_ProdVersion.Text = strVersion
        Dialog_About.ShowDialog()
    End Sub


End Class
