' Shows details for the node picked in the farm tree by running XenApp PowerShell cmdlets through
' the form's PowerShellHost pipeline and filling the labels and lists of one panel, chosen by the
' node's Tag. getappvtarget uses a separate AppV_ps pipeline to fetch an App-V package's
' deployment configuration XML. It then fills the App-V labels from the Shortcut element whose
' File matches a given link. Every pipeline call follows the same order: AddScript with named
' parameters, Invoke, then Commands.Clear, so the next script starts on an empty pipeline. The
' selection handler first hides all panels and empties the shared lists, then shows only the panel
' for the selected kind.
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces
Imports XDIconXt
Imports System.IO
Imports System.IO.Compression
Imports System.Xml


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled only by the WGFolder and WGFolder0 cases, with one item per worker group whose Name
    ''' holds the WorkerGroupID.
    ''' </summary>
    Private WithEvents ListView_WGFolder As System.Windows.Forms.ListView

    ''' <summary>
    ''' The output goes to the App-V labels rather than to a return value. str_link is compared,
    ''' exactly as given, with each Shortcut's File text.
    ''' </summary>
    Public Function getappvtarget(ByVal str_guid As String, ByVal str_version As String, ByVal str_link As String) As Object
        'Get appv data by parsing XML 
        AppV_ps.AddScript("param($PackageId, $VersionId) get-appvserverpackagedeploymentconfiguration -PackageID $PackageId -VersionID $VersionId").AddParameter("PackageId", str_guid).AddParameter("VersionId", str_version)
        Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = AppV_ps.Invoke()
        ' AppV_ps is reused across calls, and without this Clear the next AddScript would be
        ' chained after this command in the same pipeline.
        AppV_ps.Commands.Clear()

        Dim appv_link As String = ""
        Dim targetpath As String = ""
        Dim workdir As String = ""
        Dim description As String = ""
        Dim args As String = ""
        Dim showcmd As String = ""
        Dim icon As String = ""

        ' Each output object is loaded into the same document, which replaces its content, so with
        ' several outputs only the last one's XML is searched. With no output the document stays
        ' empty, no Shortcut is found and the labels keep their previous text.
        Dim XMLDoc As New XmlDocument
        For Each PSO As PSObject In output1
            XMLDoc.LoadXml(PSO.ToString())
        Next

        Dim nodes As XmlNodeList
        ' GetElementsByTagName returns Shortcut elements at any depth, in document order.
        nodes = XMLDoc.GetElementsByTagName("Shortcut")

        ' The values are reset for each Shortcut, so an element missing from one Shortcut leaves
        ' its label empty instead of showing an earlier Shortcut's value.
        For Each node As XmlNode In nodes
            appv_link = "" : targetpath = "" : args = "" : description = "" : showcmd = "" : icon = "" : workdir = ""
            ' Only the direct children of each Shortcut are read, and child elements with other
            ' names are ignored.
            For Each data As XmlNode In node
                Select Case data.Name
                    Case "File"
                        appv_link = data.InnerText
                    Case "Target"
                        targetpath = data.InnerText
                    Case "Arguments"
                        args = data.InnerText
                    Case "Description"
                        description = data.InnerText
                    Case "ShowCommand"
                        showcmd = data.InnerText
                    Case "Icon"
                        icon = data.InnerText
                    Case "WorkingDirectory"
                        workdir = data.InnerText
                End Select
            Next
            ' The first matching Shortcut wins, and Exit Function skips any later Shortcut with
            ' the same File. If none matches, no label is changed.
            If appv_link = str_link Then
                Label_APPVTARGET.Text = targetpath.ToString()
                Label_APPVTARGS.Text = args.ToString()
                Label_APPVTDESC.Text = description.ToString()
                ' Enabled shows "True" only when ShowCommand is exactly "1"; any other value,
                ' including a missing element, gives "False".
                Label_APPVTENABLED.Text = "False"
                If showcmd = "1" Then
                    Label_APPVTENABLED.Text = "True"
                End If

                Label_APPVTWORKDIR.Text = workdir.ToString()
                ' Keeps the text after the last backslash. For "C:\Pkg\Icons\app.ico", InStrRev
                ' returns 13 and Mid from 14 gives "app.ico". Without a backslash, InStrRev
                ' returns 0 and Mid from 1 keeps the whole string.
                Label_APPVTICON.Text = Mid(icon, InStrRev(icon, "\") + 1)
                Exit Function
            End If
        Next

        XMLDoc = Nothing
        nodes = Nothing
    End Function


    ''' <summary>
    ''' Every Invoke here is synchronous, so the form waits for each cmdlet in turn. Application
    ''' nodes need up to five round trips and Server or WorkerGroup nodes up to four.
    ''' </summary>
    Private Sub TreeView_XA6Farm_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_XA6Farm.AfterSelect

        ' Everything is hidden and the shared lists are emptied first, so a Tag that matches no
        ' Case leaves no panel visible and no entries from the previous selection.
        Button_SyncPack.Visible = False

        ListBox_CTXUsers.Items.Clear()

        Panel_CITRIXAPP.Visible = False
        'app
        Panel_CITRIXSRV.Visible = False
        'srv
        PanelCTXWorkerGroup.Visible = False
        'wg
        Panel_CitrixInfo.Visible = False
        'ctx info
        Panel_Appfolder.Visible = False
        'appsfolder
        Panel_SRVFolder.Visible = False
        'srvfolder
        Panel_WGFolder.Visible = False
        'wgfolder
        'reset boxes
        ListBox_CTXWGroups.Items.Clear()
        ListBox_CTXSERVERS.Items.Clear()
        ListBox_CTXUsers.Items.Clear()

        ListView_Appfolder.Items.Clear()

        ' Text is the display name, Tag picks the case, and Name is the id passed to most cmdlets.
        ' Every selectable node must carry a Tag, and Application and Server nodes a parent.
        Dim prop_name = TreeView_XA6Farm.SelectedNode.Text.ToString()
        Dim prop_tag = TreeView_XA6Farm.SelectedNode.Tag.ToString()
        Dim prop_id = TreeView_XA6Farm.SelectedNode.Name.ToString()

        Dim prop_target As New TreeNode(TreeView_XA6Farm.SelectedNode.Name)
        Select Case prop_tag.ToString()
            Case Is = "Application"
                Dim parent_node = TreeView_XA6Farm.SelectedNode.Parent.Name.ToString()
                Label_CTXAPPID.Text = prop_id
                ' The first report fills the labels. The same report is then rerun three times
                ' with foreach-object on WorkerGroupNames, ServerNames and Accounts, which unrolls
                ' each collection into one PSObject per element.
                PowerShellHost.AddScript("param($Id) Get-XAApplicationReport $Id").AddParameter("Id", prop_id)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                For Each P As PSObject In output1
                    Label_CTXAPPTYPE.Text = P.Members("ApplicationType").Value.ToString
                    Label_CTXBrName.Text = P.Members("BrowserName").Value.ToString
                    Label_CTXDESC.Text = P.Members("Description").Value.ToString
                    Label_CTXENABLED.Text = P.Members("Enabled").Value.ToString

                    ' The button offers the opposite of the current state: Enabled "True" shows
                    ' "Disable", and any other value shows "Enable".
                    Button_CTXENDIS.Text = "Enable"
                    If P.Members("Enabled").Value.ToString() = "True" Then
                        Button_CTXENDIS.Text = "Disable"
                    End If

                    Label_CTXAddToClientDesktop.Text = P.Members("AddToClientDesktop").Value.ToString
                    Label_CTXAddToClientStartMenu.Text = P.Members("AddToClientStartMenu").Value.ToString
                    Label_CTXClientFolder.Text = P.Members("ClientFolder").Value.ToString
                    Label_CTXStartMenuFolder.Text = P.Members("StartMenuFolder").Value.ToString
                    ' Only ServerInstalled applications have their working directory and command
                    ' line read; every other type shows "N/A" for both.
                    If P.Members("ApplicationType").Value.ToString() = "ServerInstalled" Then
                        Label_CTXWORKDIR.Text = P.Members("WorkingDirectory").Value.ToString
                        Label_CTXCOmm.Text = P.Members("CommandLineExecutable").Value.ToString
                        If LCase((P.Members("CommandLineExecutable").Value.ToString)).StartsWith("xdappvlauncher.exe") Then
                        End If

                    Else
                        Label_CTXWORKDIR.Text = "N/A"
                        Label_CTXCOmm.Text = "N/A"
                    End If
                Next

                PowerShellHost.AddScript("param($Id) Get-XAApplicationReport $Id | foreach-object WorkerGroupNames").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ' The second argument is an image index into the list's image list. The item
                    ' text is the worker group name itself, because foreach-object emitted plain
                    ' values.
                    ListBox_CTXWGroups.Items.Add(P.ToString(), 10)
                Next

                PowerShellHost.AddScript("param($Id) Get-XAApplicationReport $Id | foreach-object ServerNames").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_CTXSERVERS.Items.Add(P.ToString(), 1)
                Next

                '2016 change
                PowerShellHost.AddScript("param($Id) Get-XAApplicationReport $Id | foreach-object Accounts").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ' Account entries are objects rather than strings, so AccountDisplayName is
                    ' read from each one instead of using ToString.
                    ListBox_CTXUsers.Items.Add(P.Members("AccountDisplayName").Value.ToString, 14)
                Next


                Label_CTXPROPS.Text = prop_name
                Panel_CITRIXAPP.Visible = True
            Case Is = "Server"
                ListBox_SRVApps.Items.Clear()
                ListBoxCTXSRVWG.Items.Clear()
                Dim parent_node = TreeView_XA6Farm.SelectedNode.Parent.Name.ToString()
                Label_CTXSRVNAME.Text = prop_name

                ' The server is looked up by the node's Text, while the application query below
                ' passes the node's Name to -ServerName.
                PowerShellHost.AddScript("param($Name) Get-XAServer $Name").AddParameter("Name", prop_name)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                ' The labels are reset before the loop, so an empty result clears the previous
                ' server's values. The license server falls back to "N/A" and the session count to
                ' 0.
                Label_CTXSRVId.Text = ""
                Label_CTXSRVZone.Text = ""
                Label_CTXSRVEP.Text = ""
                Label_CTXSRVVer.Text = ""
                Label_CTXSRVEd.Text = ""
                Label_CTXSRVInstDate.Text = ""
                Label_CTXSRVLogons.Text = ""
                Label_CTXSRVLicSrv.Text = "N/A"
                Label_CTXSRVSessCount.Text = 0

                For Each P As PSObject In output1
                    Label_CTXSRVId.Text = P.Members("ServerID").Value.ToString
                    Label_CTXSRVZone.Text = P.Members("ZoneName").Value.ToString
                    Label_CTXSRVEP.Text = P.Members("ElectionPreference").Value.ToString
                    Label_CTXSRVVer.Text = P.Members("CitrixVersion").Value.ToString
                    Label_CTXSRVEd.Text = P.Members("CitrixEdition").Value.ToString
                    Label_CTXSRVInstDate.Text = P.Members("CitrixInstallDate").Value.ToString
                    Label_CTXSRVLogons.Text = P.Members("LogonMode").Value.ToString
                    ' If the license server members or SessionCount cannot be read, the error is
                    ' ignored and the reset value remains; each is read on its own.
                    Try
                        ' Joins name and port with a colon; for example "LS" and 27000 give
                        ' "LS:27000". If either member fails, the whole label keeps "N/A".
                        Label_CTXSRVLicSrv.Text = P.Members("LicenseServerName").Value.ToString + ":" + P.Members("LicenseServerPortNumber").Value.ToString()
                    Catch ex As Exception
                    End Try
                    Try
                        Label_CTXSRVSessCount.Text = P.Members("SessionCount").Value.ToString
                    Catch ex As Exception

                    End Try
                Next

                ' The where filter keeps only serverinstalled and serverdesktop types;
                ' PowerShell's -eq on strings ignores case. The tooltip wraps FolderPath in double
                ' quotes.
                PowerShellHost.AddScript("param($Id) Get-XAApplication -ServerName $Id | where{$_.applicationtype -eq 'serverinstalled' -or $_.applicationtype -eq 'serverdesktop'}").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_SRVApps.Items.Add(P.Members("DisplayName").Value.ToString, 3).ToolTipText = """" + P.Members("FolderPath").Value.ToString + """"
                Next


                ' Unlike the application query above, this passes the node's Text to -ServerName.
                PowerShellHost.AddScript("param($Name) Get-XAWorkerGroup -ServerName $Name | ForEach-Object WorkerGroupname").AddParameter("Name", prop_name)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBoxCTXSRVWG.Items.Add(P.ToString(), 10)
                Next

                Panel_CITRIXSRV.Visible = True
            Case Is = "WorkerGroup"
                ListBox_CTXWGOU.Items.Clear()
                ListBox_CTXWGGroups.Items.Clear()
                ListBox_CTXWGSERVERS.Items.Clear()
                ListBox_CTXWGAPPS.Items.Clear()

                PowerShellHost.AddScript("param($Id) Get-XAWorkerGroup -WorkerGroupName $Id").AddParameter("Id", prop_id)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                ' The labels are cleared so an empty result shows blanks. The name label is set
                ' from the node's Text only when the cmdlet returns a worker group.
                Label_CTXWGDESC.Text = ""
                Label_CTXWGID.Text = ""
                Label_CTXWGNAME.Text = ""


                For Each P As PSObject In output1
                    Label_CTXWGDESC.Text = P.Members("Description").Value.ToString
                    Label_CTXWGID.Text = P.Members("WorkerGroupId").Value.ToString
                    Label_CTXWGNAME.Text = prop_name
                Next

                'WorkerGroup show servers populated
                PowerShellHost.AddScript("param($Id) Get-XAWorkerGroup -WorkerGroupName $Id | foreach-object ServerNames").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_CTXWGSERVERS.Items.Add(P.ToString(), 1)
                Next

                'WorkerGroup show servergroups populated
                PowerShellHost.AddScript("param($Id) Get-XAWorkerGroup -WorkerGroupName $Id | foreach-object ServerGroups").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_CTXWGGroups.Items.Add(P.ToString(), 11)
                Next

                'WorkerGroup show OU populated
                PowerShellHost.AddScript("param($Id) Get-XAWorkerGroup -WorkerGroupName $Id | foreach-object Ous").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_CTXWGOU.Items.Add(P.ToString(), 14)
                Next

                ' The same application-type filter as the Server case, here scoped to the selected
                ' worker group's name.
                PowerShellHost.AddScript("param($Id) Get-XAApplication -WorkerGroupName $Id | where{$_.applicationtype -eq 'serverinstalled' -or $_.applicationtype -eq 'serverdesktop'}").AddParameter("Id", prop_id)
                output1 = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    ListBox_CTXWGAPPS.Items.Add(P.Members("DisplayName").Value.ToString, 3).ToolTipText = """" + P.Members("FolderPath").Value.ToString + """"
                Next


                PanelCTXWorkerGroup.Visible = True
            Case Is = "Farm"
                ' The farm panel is shown without running any query.
                Panel_CitrixInfo.Visible = True

            Case Is = "AppFolder"
                ListView_Appfolder.Items.Clear()
                'get folder apps here
                PowerShellHost.AddScript("param($Id) Get-XAApplication -FolderPath $Id | where{$_.applicationtype -eq 'serverinstalled' -or $_.applicationtype -eq 'serverdesktop'}").AddParameter("Id", prop_id)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()
                For Each P As PSObject In output1
                    'icons
                    Dim image_index As Integer = 13
                    ' default app
                    If P.Members("ApplicationType").Value.ToString() = "ServerInstalled" Then
                        image_index = 2
                        'check for a synched app
                        If LCase((P.Members("CommandLineExecutable").Value.ToString)).StartsWith("xdappvlauncher.exe") Then
                            image_index = 8
                        End If
                    End If
                    Dim list_item = ListView_Appfolder.Items.Add(P.Members("DisplayName").Value.ToString, image_index)
                    ' The item's Name carries the ApplicationID, so the item keeps the id
                    ' alongside its display name.
                    list_item.Name = P.Members("ApplicationID").Value.ToString
                Next
                Label_CTXAppfolder.Text = prop_id

                Panel_Appfolder.Visible = True

            Case Is = "SRVFolder"

                ListView_SRVFolder.Items.Clear()

                ' Lists only the servers in the folder given by the node's Name, each with its
                ' ServerID in the item's Name.
                PowerShellHost.AddScript("param($Id) Get-XAServer -FolderPath $Id").AddParameter("Id", prop_id)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                For Each P As PSObject In output1
                    'image display
                    Dim image_index As Integer = 1
                    ' default server
                    Dim list_item = ListView_SRVFolder.Items.Add(P.Members("ServerName").Value.ToString, image_index)
                    list_item.Name = P.Members("ServerID").Value.ToString
                Next


                Label_CTXSRVFolder.Text = prop_id

                Panel_SRVFolder.Visible = True

            Case Is = "SRVFolder0"

                ListView_SRVFolder.Items.Clear()

                ' Without -FolderPath, every server the cmdlet returns is listed, and the label
                ' shows the node's Name as the folder.
                PowerShellHost.AddScript("Get-XAServer")
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                For Each P As PSObject In output1
                    'image display
                    Dim image_index As Integer = 1
                    ' default server
                    Dim list_item = ListView_SRVFolder.Items.Add(P.Members("ServerName").Value.ToString, image_index)
                    list_item.Name = P.Members("ServerID").Value.ToString
                Next


                Label_CTXSRVFolder.Text = prop_id

                Panel_SRVFolder.Visible = True

            Case Is = "WGFolder"

                ListView_WGFolder.Items.Clear()
                ' Worker groups in the folder given by the node's Name, each keyed by
                ' WorkerGroupID, all using image index 10.
                PowerShellHost.AddScript("param($Id) Get-XAWorkerGroup -FolderPath $Id").AddParameter("Id", prop_id)
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                For Each P As PSObject In output1
                    'image display
                    Dim image_index As Integer = 10

                    Dim list_item = ListView_WGFolder.Items.Add(P.Members("WorkerGroupName").Value.ToString, image_index)
                    list_item.Name = P.Members("WorkerGroupID").Value.ToString

                Next

                Label_CTXWGFolder.Text = prop_id

                Panel_WGFolder.Visible = True

            Case Is = "WGFolder0"

                ListView_WGFolder.Items.Clear()
                ' Without -FolderPath, every worker group the cmdlet returns fills the same list
                ' and panel as the WGFolder case.
                PowerShellHost.AddScript("Get-XAWorkerGroup")
                Dim output1 As System.Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
                PowerShellHost.Commands.Clear()

                For Each P As PSObject In output1
                    'image display
                    Dim image_index As Integer = 10

                    Dim list_item = ListView_WGFolder.Items.Add(P.Members("WorkerGroupName").Value.ToString, image_index)
                    list_item.Name = P.Members("WorkerGroupID").Value.ToString

                Next

                Label_CTXWGFolder.Text = prop_id

                Panel_WGFolder.Visible = True

        End Select

    End Sub


End Class
