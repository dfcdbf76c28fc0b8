' Builds two admin tree views from PowerShell queries: one for a XenApp farm's folders,
' applications, servers and worker groups, and one for App-V packages and their shortcuts. Each
' query goes through a shared pipeline object (PowerShellHost or AppV_ps), which is invoked and
' then has its commands cleared before the next query is added, so the order of AddScript, Invoke
' and Commands.Clear matters throughout. Nodes are keyed by Name (a folder path, an ID, or package
' and version GUIDs joined by "_") and labelled by Tag. The handlers read these back to decide
' which panel to show and which detail queries to run. Totals are kept in shared fields and copied
' to labels.
Imports System.IO
Imports System.IO.Compression
Imports System.Management.Automation
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Rebuilds the farm tree from scratch, running Get-XA* queries in a fixed order: farm,
    ''' top-level folders, application folders, applications, server folders, servers, worker group
    ''' folders, worker groups, then zones. Each stage attaches nodes under nodes made by an earlier
    ''' stage, found by Name with a recursive Find, so the stages cannot be reordered.
    ''' </summary>
    Public Function buildCXtree()

        TreeView_XA6Farm.Nodes.Clear()
        Dim trnode_FarmRoot, trnode_AppFolder, trnode_Application, trnode_SRVFolder, trnode_Server, trnode_WGFolder, trnode_WorkerGroup As TreeNode
        Dim i_counter As Integer
        Dim c_reccol As Collections.ObjectModel.Collection(Of PSObject)
        i_counter = 0
        ' The count from this first query decides whether the farm is reachable; i_counter stays 0
        ' if Invoke throws.
        PowerShellHost.AddScript("Get-XAFarm")
        Dim str_FolderPath, str_ParentNode, str_Name As String
        Dim trnode_returned As TreeNode
        Dim str_AppDisplayName, str_AppID, str_FolderID, str_ServerID As String
        'checking XenApp Farm
        Try
            c_reccol = PowerShellHost.Invoke
            i_counter = c_reccol.Count
        Catch ex As Exception

        End Try

        ' AddScript appends to the pipeline, so without this clear the next Invoke would run the
        ' previous script again as well.
        PowerShellHost.Commands.Clear()

        ' Each farm record gets a root node. If more than one comes back, every later stage
        ' attaches to the last one created, because trnode_FarmRoot holds only the final node.
        If i_counter > 0 Then
            For Each c_recrow In c_reccol
                trnode_FarmRoot = New TreeNode("Farm")
                TreeView_XA6Farm.Nodes.Add(trnode_FarmRoot)
                trnode_FarmRoot.Text = c_recrow.Members.Item("FarmName").Value.ToString
                trnode_FarmRoot.Name = "Farm"
                trnode_FarmRoot.ImageIndex = 15
                trnode_FarmRoot.SelectedImageIndex = 15
                trnode_FarmRoot.Tag = "Farm"
            Next
        Else
            MsgBox("Unable to access XenApp Farm. Check if you are connected to the correct server and that you are a Citrix Farm Administrator.")
            logit("Unable to access XenApp Farm. Check if you are connected to the correct server and that you are a Citrix Farm Administrator.")
            Exit Function
        End If

        'creating base folders
        PowerShellHost.AddScript("Get-XAFolder")
        Try
            c_reccol = PowerShellHost.Invoke
        Catch ex As Exception

        End Try

        PowerShellHost.Commands.Clear()

        ' Only the three known top-level folder paths get nodes. Their Names ("Applications",
        ' "WorkerGroups", "Servers") are the keys that later Find calls use for first-level
        ' subfolders.
        For Each c_recrow In c_reccol
            Select Case c_recrow.Members.Item("FolderPath").Value.ToString
                Case "Applications"
                    trnode_AppFolder = New TreeNode("Applications")
                    trnode_FarmRoot.Nodes.Add(trnode_AppFolder)
                    trnode_AppFolder.Text = "Applications"
                    trnode_AppFolder.Name = "Applications"
                    trnode_AppFolder.ImageIndex = 3
                    trnode_AppFolder.SelectedImageIndex = 3
                    trnode_AppFolder.Tag = "AppFolder"
                Case "WorkerGroups"
                    trnode_WGFolder = New TreeNode("Worker Groups")
                    trnode_FarmRoot.Nodes.Add(trnode_WGFolder)
                    trnode_WGFolder.Text = "Worker Groups"
                    trnode_WGFolder.Name = "WorkerGroups"
                    trnode_WGFolder.ImageIndex = 12
                    trnode_WGFolder.SelectedImageIndex = 12
                    ' Root folder tags end in "0" ("WGFolder0", "SRVFolder0"), while the
                    ' subfolders below get "WGFolder" and "SRVFolder", so the two levels can be
                    ' told apart. Application folders share "AppFolder" at both levels.
                    trnode_WGFolder.Tag = "WGFolder0"
                Case "Servers"
                    trnode_SRVFolder = New TreeNode("Servers")
                    trnode_FarmRoot.Nodes.Add(trnode_SRVFolder)
                    trnode_SRVFolder.Text = "Servers"
                    trnode_SRVFolder.Name = "Servers"
                    trnode_SRVFolder.ImageIndex = 4
                    trnode_SRVFolder.SelectedImageIndex = 4
                    trnode_SRVFolder.Tag = "SRVFolder0"
            End Select
        Next

        'getting the folder structure for Applications
        PowerShellHost.AddScript("Get-XAFolder Applications -Recurse")
        Try
            c_reccol = PowerShellHost.Invoke
        Catch ex As Exception

        End Try
        PowerShellHost.Commands.Clear()

        ' Parent lookup by path: for "Applications/Office/Tools", InStrRev finds the last "/" and
        ' the parent key becomes "Applications/Office". A path with no "/" after its first
        ' character falls back to the "Applications" root node.
        For Each c_recrow In c_reccol
            str_FolderPath = c_recrow.Members.Item("FolderPath").Value.ToString
            str_ParentNode = str_FolderPath

            If InStrRev(str_ParentNode, "/") > 1 Then
                str_ParentNode = Mid(str_ParentNode, 1, InStrRev(str_ParentNode, "/") - 1)
            Else
                str_ParentNode = "Applications"
            End If

            ' Find returns matches in tree order and only the first is used. The parent must
            ' already be in the tree, so this depends on each folder being listed after its own
            ' parent.
            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_AppFolder = trnode_returned.Nodes.Add(str_FolderPath)
            trnode_AppFolder.Name = str_FolderPath
            ' Text shows only the last path segment, e.g. "Tools", while Name keeps the full path
            ' so that deeper folders can find this node.
            trnode_AppFolder.Text = Mid(str_FolderPath, InStrRev(str_FolderPath, "/") + 1)
            trnode_AppFolder.ImageIndex = 0
            trnode_AppFolder.SelectedImageIndex = 0
            trnode_AppFolder.Tag = "AppFolder"
        Next

        'getting applications information
        PowerShellHost.AddScript("Get-XAApplication | where{$_.applicationtype -eq 'serverinstalled' -or $_.applicationtype -eq 'serverdesktop'}")

        ' Only server-installed applications and server desktops reach here, filtered in
        ' PowerShell, so CTXTotalApps counts just those two types.
        Try
            c_reccol = PowerShellHost.Invoke
            CTXTotalApps = c_reccol.Count
        Catch ex As Exception

        End Try

        PowerShellHost.Commands.Clear()
        Label_CTXTotalApps.Text = CTXTotalApps

        For Each c_recrow In c_reccol
            ' Applications hang under the folder node whose Name equals their FolderPath. They are
            ' keyed by ApplicationID, which cxProps_Click later reads back from the selected
            ' node's Name.
            str_ParentNode = c_recrow.Members.Item("FolderPath").Value.ToString
            str_AppID = c_recrow.Members.Item("ApplicationID").Value.ToString

            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_Application = trnode_returned.Nodes.Add(str_AppID)
            trnode_Application.Name = str_AppID
            trnode_Application.Text = c_recrow.Members.Item("DisplayName").Value.ToString
            trnode_Application.ImageIndex = 2
            trnode_Application.SelectedImageIndex = 2
            trnode_Application.Tag = "Application"

            ' Image precedence: a desktop's 13 overrides the default 2, and an xdappvlauncher.exe
            ' command line overrides both with 8, the same index getappvctxapps uses for its list
            ' items.
            If c_recrow.Members.Item("ApplicationType").Value.ToString = "ServerDesktop" Then
                trnode_Application.ImageIndex = 13
                trnode_Application.SelectedImageIndex = 13
            End If

            ' If CommandLineExecutable has no value, ToString on Nothing throws and the catch
            ' leaves the image as set above.
            Try
                If InStr(LCase(c_recrow.Members.Item("CommandLineExecutable").Value.ToString), "xdappvlauncher.exe") > 0 Then
                    trnode_Application.ImageIndex = 8
                    trnode_Application.SelectedImageIndex = 8

                End If
            Catch ex As Exception

            End Try
        Next

        'getting the folder structure for Servers
        PowerShellHost.AddScript("Get-XAFolder Servers -Recurse")
        Try
            c_reccol = PowerShellHost.Invoke
        Catch ex As Exception

        End Try
        PowerShellHost.Commands.Clear()

        ' Same parent-by-path scheme as the application folders, rooted at the "Servers" node.
        For Each c_recrow In c_reccol
            str_FolderPath = c_recrow.Members.Item("FolderPath").Value.ToString
            str_ParentNode = str_FolderPath

            If InStrRev(str_ParentNode, "/") > 1 Then
                str_ParentNode = Mid(str_ParentNode, 1, InStrRev(str_ParentNode, "/") - 1)
            Else
                str_ParentNode = "Servers"
            End If

            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_SRVFolder = trnode_returned.Nodes.Add(str_FolderPath)
            trnode_SRVFolder.Name = str_FolderPath
            trnode_SRVFolder.Text = Mid(str_FolderPath, InStrRev(str_FolderPath, "/") + 1)
            trnode_SRVFolder.ImageIndex = 0
            trnode_SRVFolder.SelectedImageIndex = 0
            trnode_SRVFolder.Tag = "SRVFolder"
        Next

        PowerShellHost.AddScript("Get-XAServer")
        Try
            c_reccol = PowerShellHost.Invoke
            CTXTotalServers = c_reccol.Count
        Catch ex As Exception

        End Try

        PowerShellHost.Commands.Clear()
        Label_CTXTotalServers.Text = CTXTotalServers
        ' Servers are keyed by ServerID, shown by ServerName, and placed under the folder node
        ' whose Name matches their FolderPath.
        str_ServerID = ""
        For Each c_recrow In c_reccol
            str_ParentNode = c_recrow.Members.Item("FolderPath").Value.ToString
            str_ServerID = c_recrow.Members.Item("ServerID").Value.ToString

            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_Server = trnode_returned.Nodes.Add(str_ServerID)
            trnode_Server.Name = str_ServerID
            trnode_Server.Text = c_recrow.Members.Item("ServerName").Value.ToString
            trnode_Server.ImageIndex = 1
            trnode_Server.SelectedImageIndex = 1
            trnode_Server.Tag = "Server"
        Next

        'getting the folder structure for Worker Groups
        PowerShellHost.AddScript("Get-XAFolder WorkerGroups -Recurse")
        Try
            c_reccol = PowerShellHost.Invoke
        Catch ex As Exception

        End Try
        PowerShellHost.Commands.Clear()

        ' Same parent-by-path scheme again, rooted at "WorkerGroups"; these nodes must exist
        ' before the worker groups below look them up.
        For Each c_recrow In c_reccol
            str_FolderPath = c_recrow.Members.Item("FolderPath").Value.ToString
            str_ParentNode = str_FolderPath

            If InStrRev(str_ParentNode, "/") > 1 Then
                str_ParentNode = Mid(str_ParentNode, 1, InStrRev(str_ParentNode, "/") - 1)
            Else
                str_ParentNode = "WorkerGroups"
            End If

            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_WGFolder = trnode_returned.Nodes.Add(str_FolderPath)
            trnode_WGFolder.Name = str_FolderPath
            trnode_WGFolder.Text = Mid(str_FolderPath, InStrRev(str_FolderPath, "/") + 1)
            trnode_WGFolder.ImageIndex = 0
            trnode_WGFolder.SelectedImageIndex = 0
            trnode_WGFolder.Tag = "WGFolder"
        Next

        'creating Worker Groups
        PowerShellHost.AddScript("Get-XAWorkerGroup")
        Try
            c_reccol = PowerShellHost.Invoke
            CTXTotalWGroups = c_reccol.Count
        Catch ex As Exception

        End Try
        PowerShellHost.Commands.Clear()
        Label_CTXTotalWG.Text = CTXTotalWGroups

        For Each c_recrow In c_reccol
            str_ParentNode = c_recrow.Members.Item("FolderPath").Value.ToString
            ' Worker groups are keyed by WorkerGroupID and displayed by WorkerGroupName.
            str_Name = c_recrow.Members.Item("WorkerGroupID").Value.ToString

            trnode_returned = TreeView_XA6Farm.Nodes.Find(str_ParentNode, True)(0)
            trnode_WorkerGroup = trnode_returned.Nodes.Add(str_Name)
            trnode_WorkerGroup.Name = str_Name
            trnode_WorkerGroup.Text = c_recrow.Members.Item("WorkerGroupName").Value.ToString
            trnode_WorkerGroup.ImageIndex = 10
            trnode_WorkerGroup.SelectedImageIndex = 10
            trnode_WorkerGroup.Tag = "WorkerGroup"


        Next

        'get zones count

        Dim s_numofzones As String
        s_numofzones = ""
        PowerShellHost.AddScript("Get-XAZone")

        Try
            c_reccol = PowerShellHost.Invoke
            ' The count is converted to a string; if the query throws, the label is set to the
            ' empty starting value instead.
            s_numofzones = c_reccol.Count
        Catch ex As Exception

        End Try

        PowerShellHost.Commands.Clear()
        Label_CTXTotalZones.Text = s_numofzones
        ' Only the farm root is expanded, so just its top-level folders show at first.
        trnode_FarmRoot.Expand()

    End Function
    ''' <summary>
    ''' Rebuilds the App-V tree only when avRunspace is available; otherwise the existing tree is
    ''' left as it is. It counts applications across all packages first. It then builds a root node
    ''' with one child per package and, under each package, one grandchild per shortcut found in
    ''' that package's deployment configuration.
    ''' </summary>
    Public Function buildappvtree()
        If avRunspace.RunspaceAvailability = Runspaces.RunspaceAvailability.Available Then
            TreeView_AppV.Nodes.Clear()
            Dim c_reccol As Collections.ObjectModel.Collection(Of PSObject)
            Dim trnode_AppNode, trnode_VerNode, trnode_SCutNode As TreeNode
            Dim str_PackageName, str_PackageID, str_PackageVersion As String
            ' foreach-object Applications expands each package's Applications member, so this
            ' count is of applications, not packages.
            AppV_ps.AddScript("get-appvserverpackage | foreach-object Applications")
            Try
                c_reccol = AppV_ps.Invoke
                AppVTotalApps = c_reccol.Count
                Label_AppVTotalApps.Text = AppVTotalApps
            Catch ex As Exception
                AppVTotalApps = 0
            End Try

            AppV_ps.Commands.Clear()

            ' Zero applications, also when the query fails after an earlier build, is taken to mean
            ' the App-V server could not be queried, and no tree is built.
            If AppVTotalApps = 0 Then
                MsgBox("Unable to access App-V packages. Check if you are connected to the correct server and that you are an App-V Administrator.")
                logit("Unable to access App-V packages. Check if you are connected to the correct server and that you are an App-V Administrator.")
            Else
                trnode_AppNode = New TreeNode("AppVPackRoot")
                TreeView_AppV.Nodes.Add(trnode_AppNode)
                trnode_AppNode.Tag = "AppVPackRoot"
                trnode_AppNode.Text = "App-V Packages"
                trnode_AppNode.Name = "AppVPackRoot"
                trnode_AppNode.ImageIndex = 5
                trnode_AppNode.SelectedImageIndex = 5

                ' The package list is queried again to get one row per package; AppVTotalPacks
                ' keeps its previous value if this query fails.
                AppV_ps.AddScript("get-appvserverpackage")
                Try
                    c_reccol = AppV_ps.Invoke
                    AppVTotalPacks = c_reccol.Count
                    Label_AppVTotalPacks.Text = AppVTotalPacks
                Catch ex As Exception

                End Try
                AppV_ps.Commands.Clear()

                ' When str_Activated is "False" and there are more than five packages, entries are
                ' removed from the front until five remain. With 8 packages the loop runs for I =
                ' 0 to 2, removing three and keeping the last five.
                If str_Activated = "False" And AppVTotalPacks > 5 Then
                    For I As Integer = 0 To AppVTotalPacks - 6
                        c_reccol.RemoveAt(0)
                    Next

                End If

                ' For Each takes the collection's enumerator once, so reassigning c_reccol inside
                ' the loop to the configuration results does not change which packages are
                ' iterated.
                For Each c_recrow In c_reccol
                    str_PackageID = c_recrow.Members.Item("PackageGUID").Value.ToString
                    str_PackageVersion = c_recrow.Members.Item("VersionGUID").Value.ToString
                    str_PackageName = c_recrow.Members.Item("Name").Value.ToString

                    trnode_VerNode = New TreeNode("AppVPack")
                    trnode_AppNode.Nodes.Add(trnode_VerNode)
                    trnode_VerNode.Tag = "AppVPack"
                    trnode_VerNode.Text = str_PackageName
                    ' Name joins the package and version GUIDs with "_"; TreeView_AppV_AfterSelect
                    ' splits it back at the first "_".
                    trnode_VerNode.Name = str_PackageID & "_" & str_PackageVersion
                    trnode_VerNode.ImageIndex = 6
                    trnode_VerNode.SelectedImageIndex = 6

                    ' AddCommand with named parameters passes the GUIDs as parameter values rather
                    ' than as script text.
                    AppV_ps.AddCommand("get-appvserverpackagedeploymentconfiguration").AddParameter("PackageID", str_PackageID).AddParameter("VersionID", str_PackageVersion)
                    c_reccol = AppV_ps.Invoke
                    AppV_ps.Commands.Clear()
                    Dim str_ShID, str_Buffer As String
                    str_ShID = ""
                    str_Buffer = ""
                    Dim xdoc_Publishing As New Xml.XmlDocument()
                    ' With no resolver, the parser does not fetch external DTDs or entities that
                    ' the configuration XML refers to.
                    xdoc_Publishing.XmlResolver = Nothing

                    ' Each returned object's text is parsed; if several come back, only the last
                    ' loaded document remains.
                    For Each c_cfgrow As PSObject In c_reccol
                        xdoc_Publishing.LoadXml(c_cfgrow.ToString)
                    Next

                    Dim xd_List As Xml.XmlNodeList
                    xd_List = xdoc_Publishing.GetElementsByTagName("Shortcut")

                    For Each xd_Node As Xml.XmlNode In xd_List

                        ' Within a Shortcut element, the File child's text is the shortcut path.
                        ' The display text is recomputed for every child from the latest File
                        ' value, e.g. "...\Tools\Editor.lnk" gives "Editor".
                        For Each xd_Child As Xml.XmlNode In xd_Node
                            Select Case xd_Child.Name
                                Case "File"
                                    str_ShID = xd_Child.InnerText
                            End Select
                            str_Buffer = Mid(str_ShID, InStrRev(str_ShID, "\") + 1)
                            str_Buffer = Replace(str_Buffer, ".lnk", "")
                        Next

                        trnode_SCutNode = New TreeNode("AppVSCut")
                        trnode_VerNode.Nodes.Add(trnode_SCutNode)
                        trnode_SCutNode.Tag = "AppVSCut"
                        trnode_SCutNode.Text = str_Buffer
                        ' Name keeps the full shortcut path, which AfterSelect passes to
                        ' getappvtarget.
                        trnode_SCutNode.Name = str_ShID
                        trnode_SCutNode.ImageIndex = 7
                        trnode_SCutNode.SelectedImageIndex = 7

                        xdoc_Publishing = Nothing

                        xd_List = Nothing

                    Next

                Next
                trnode_AppNode.Expand()
            End If

        End If
    End Function

    ''' <summary>
    ''' Shows every property of the selected application's report as label pairs in Dialog_Props:
    ''' the property name in bold, with its value 275 pixels to the right.
    ''' </summary>
    Private Sub cxProps_Click(sender As Object, e As EventArgs)
        'display application properties
        Dim str_AppID As String
        ' The selected node's Name is the ApplicationID that buildCXtree stored.
        str_AppID = TreeView_XA6Farm.SelectedNode.Name.ToString
        PowerShellHost.AddCommand("Get-XAApplicationReport").AddArgument(str_AppID)
        Dim c_reccol As Collections.ObjectModel.Collection(Of PSObject)
        c_reccol = PowerShellHost.Invoke()
        PowerShellHost.Commands.Clear()

        For Each c_recrow As PSObject In c_reccol
            Dim I_Count, I_X, I_Y As Integer
            ' create control
            I_Count = 1
            I_X = 5
            I_Y = 0
            Dim str_Labelname, str_Value As String
            str_Value = ""
            For Each c_propInfo As PSPropertyInfo In c_recrow.Properties
                Dim l_proplabel As New Label
                Dim l_propvalue As New Label

                ' Rows are 25 pixels apart starting at y 25. Once a row lands past 600 (the 25th,
                ' at 625), the following rows restart at y 25 in a second column at x 550.
                I_Y = I_Count * 25
                str_Labelname = "Proplabel" & I_Count
                l_proplabel.Name = str_Labelname
                str_Value = ""
                ' A property with no value throws on ToString and is shown with an empty value.
                Try
                    str_Value = c_recrow.Members.Item(c_propInfo.Name.ToString).Value.ToString
                Catch ex As Exception

                End Try

                l_proplabel.Text = c_propInfo.Name.ToString
                l_proplabel.Font = New Font(FontFamily.GenericSansSerif, 8.0!, FontStyle.Bold)
                l_propvalue.Text = str_Value

                l_proplabel.Location = New Point(I_X, I_Y)
                l_propvalue.Location = New Point(I_X + 275, I_Y)
                l_proplabel.AutoSize = True
                l_propvalue.AutoSize = True

                Dialog_Props.Controls.Add(l_proplabel)
                Dialog_Props.Controls.Add(l_propvalue)
                I_Count = I_Count + 1
                l_proplabel = Nothing
                l_propvalue = Nothing
                If I_Y > 600 Then
                    I_X = 550
                    I_Count = 1
                End If

            Next c_propInfo
            ' The dialog size follows the last position used, so it widens to fit the second
            ' column once the first is full.
            Dialog_Props.Width = I_X + 550
            Dialog_Props.Height = I_Y + 150
        Next c_recrow
        Dialog_Props.Show()

    End Sub
    ''' <summary>
    ''' Hides the App-V panels, then acts on the selected node's Tag. The root shows general info. A
    ''' package shows its properties and linked farm applications. A shortcut also shows its target
    ''' and icon.
    ''' </summary>
    Private Sub TreeView_AppV_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_AppV.AfterSelect

        Button_SyncPack.Visible = False
        Panel_AppVInfo.Visible = False
        Panel_APPVTARGET.Visible = False
        Panel_APPVPROPS.Visible = False
        ' Cleared here because getappvpackage appends entitlement groups without clearing the
        ' list.
        ListBox_AppVUsers.Items.Clear()

        Dim str_NodeText, str_Tag, str_Name, str_NodeGUID, str_NodeVersion, str_AppName, str_targetfile As String

        str_NodeText = TreeView_AppV.SelectedNode.Text.ToString
        str_Tag = TreeView_AppV.SelectedNode.Tag.ToString

        str_Name = TreeView_AppV.SelectedNode.Name.ToString
        str_AppName = ""
        Try
            ' Parent is Nothing for the root node, so the catch leaves str_AppName empty.
            str_AppName = TreeView_AppV.SelectedNode.Parent.Text.ToString
        Catch ex As Exception

        End Try
        Dim xtract As New XDIconXt.XDIconXT

        Select Case str_Tag.ToString
            Case "AppVPackRoot"
                Panel_AppVInfo.Visible = True
            Case "AppVSCut"
                str_NodeGUID = TreeView_AppV.SelectedNode.Parent.Name.ToString
                Dim str_GUID1, str_GUID2 As String
                ' Splits the parent package node's Name at the first "_": "pkgGUID_verGUID" gives
                ' "pkgGUID" and "verGUID".
                str_GUID1 = Mid(str_NodeGUID, 1, InStr(str_NodeGUID, "_") - 1)
                str_GUID2 = Mid(str_NodeGUID, InStr(str_NodeGUID, "_") + 1)
                Label_APPVPAckageGUID.Text = str_GUID1
                Label_APPVVersionGUID.Text = str_GUID2
                getappvpackage(str_GUID1, str_GUID2)
                getappvtarget(str_GUID1, str_GUID2, str_Name)
                Label_APPVTPROPS.Text = str_NodeText
                Label_APPVPROPS.Text = str_AppName

                ' Called after getappvpackage because it matches against the package ID label that
                ' call fills.
                getappvctxapps()

                Me.Cursor = Cursors.WaitCursor

                ' AppxManifest.xml is extracted from the package at the URL in
                ' Label_APPVPackageURL into tempwdir before the icon is looked for.
                xtract.xtractfile(Label_APPVPackageURL.Text.ToString, "AppxManifest.xml", tempwdir.ToString)
                Dim str_filename, str_filefullname As String
                str_filename = Label_APPVTICON.Text.ToString
                str_filefullname = tempwdir & "\" & str_filename
                ' EndsWith here is a case-sensitive check against "ico". When the icon name does
                ' not end that way, GetMyIcon's result is tried, and it replaces the file name
                ' only if it ends in "ico".
                If Not str_filename.EndsWith(LCase("ico")) Then
                    str_filefullname = GetMyIcon(Label_APPVTARGET.Text.ToString)
                    If str_filefullname.ToString.EndsWith("ico") Then
                        str_filename = str_filefullname
                    End If
                End If

                ' If the icon is not already in tempwdir, it is extracted from the package and the
                ' path is rebuilt from the file name.
                If IO.File.Exists(str_filefullname) = False Then
                    success = xtract.xtractfile(Label_APPVPackageURL.Text.ToString, str_filename.ToString, tempwdir.ToString)
                    str_filefullname = tempwdir & "\" & str_filename
                End If

                If IO.File.Exists(str_filefullname) Then
                    Try
                        geticon(str_filefullname)
                    Catch ex As Exception

                    End Try

                Else
                    ' When no icon file could be found, geticon is given getlocalpath's result for
                    ' the shortcut target instead.
                    str_filename = getlocalpath(Label_APPVTARGET.Text.ToString)
                    Try
                        geticon(str_filename)
                    Catch ex As Exception

                    End Try

                End If

                ' An empty currenticon falls back to defaulticon.
                If currenticon.Length = 0 Then
                    currenticon = defaulticon
                End If

                Panel_APPVPROPS.Visible = True
                Panel_APPVTARGET.Visible = True

                Me.Cursor = Cursors.Default
            Case "AppVPack"
                Dim str_GUID1, str_GUID2 As String
                str_GUID1 = Mid(str_Name, 1, InStr(str_Name, "_") - 1)
                str_GUID2 = Mid(str_Name, InStr(str_Name, "_") + 1)
                Label_APPVPAckageGUID.Text = str_GUID1
                Label_APPVVersionGUID.Text = str_GUID2
                getappvpackage(str_GUID1, str_GUID2)
                Panel_APPVPROPS.Visible = True
                Label_APPVPROPS.Text = str_NodeText
                getappvctxapps()
        End Select

        ' Resets the cursor on every branch, including those that never changed it.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lists farm applications whose browser name starts with "XAppV" and whose Description, after
    ''' the first ":", equals the package GUID and package ID joined by "_". Does nothing while
    ''' Label_CTXFarm reads "Disconnected".
    ''' </summary>
    Public Function getappvctxapps()
        ListView_AppVCTXApps.Items.Clear()
        Dim c_reccol As Collections.ObjectModel.Collection(Of PSObject)
        If Label_CTXFarm.Text <> "Disconnected" Then

            Dim str_PackID As String
            str_PackID = Label_APPVPAckageID.Text.ToString
            Dim str_newGUID As String
            str_newGUID = Label_APPVPAckageGUID.Text.ToString & "_" & str_PackID
            PowerShellHost.AddScript("Get-XAApplication -BrowserName XAppV*")

            Try
                c_reccol = PowerShellHost.Invoke
            Catch ex As Exception
                ' A failed query lists nothing, and its command is not left for the next Invoke.
                PowerShellHost.Commands.Clear()
                Exit Function
            End Try

            For Each c_recrow In c_reccol
                Dim str_Buffer1, str_Buffer2 As String
                str_Buffer1 = c_recrow.Members.Item("Description").Value.ToString
                ' With Description "XAppV:abc_12", the text after ":" is "abc_12"; with no ":",
                ' InStr gives 0 and the whole description is compared.
                str_Buffer2 = Mid(str_Buffer1, InStr(str_Buffer1, ":") + 1)
                If str_Buffer2.Equals(str_newGUID) Then
                    ' The item key is ApplicationID, the same value used as Name for application
                    ' nodes in the farm tree.
                    ListView_AppVCTXApps.Items.Add(c_recrow.Members.Item("DisplayName").Value.ToString, 8).Name = c_recrow.Members.Item("ApplicationID").Value.ToString
                End If
            Next

            PowerShellHost.Commands.Clear()
        End If
    End Function
    ''' <summary>
    ''' Fills the package labels from one Get-AppVServerPackage call, then adds the package's
    ''' entitlement group names from a second call. If several packages are returned, the labels
    ''' show the last one.
    ''' </summary>
    Public Function getappvpackage(str_guid As String, str_version As String)
        AppV_ps.AddCommand("Get-AppVServerPackage").AddParameter("PackageID", str_guid).AddParameter("VersionID", str_version)
        Dim result_collection As Collections.ObjectModel.Collection(Of PSObject) = AppV_ps.Invoke()
        AppV_ps.Commands.Clear()
        For Each result As PSObject In result_collection
            Label_APPVEnabled.Text = result.Members.Item("Enabled").Value.ToString
            Label_APPVPAckageID.Text = result.Members.Item("ID").Value.ToString
            Label_APPVPackageURL.Text = result.Members.Item("PackageUrl").Value.ToString
            Label_APPVVersion.Text = result.Members.Item("Version").Value.ToString
        Next

        ' Piping into foreach-object with MemberName Entitlements emits each entitlement object
        ' separately, so each group becomes its own list item.
        AppV_ps.AddCommand("Get-AppVServerPackage").AddParameter("PackageID", str_guid).AddParameter("VersionID", str_version).AddCommand("foreach-object").AddParameter("MemberName", "Entitlements")

        result_collection = AppV_ps.Invoke()
        AppV_ps.Commands.Clear()

        For Each result As PSObject In result_collection
            ListBox_AppVUsers.Items.Add(result.Members.Item("Groupname").Value.ToString, 14)
        Next

    End Function

End Class
