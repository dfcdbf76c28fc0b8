''' <summary>
''' Covers publishing a packaged shortcut as a farm application, finding the package behind an
''' application together with its newer versions, and moving applications to a package version and
''' its entitled groups. OpenPublish and FindPackage set up the two common starting points, and each
''' leaves a dialog or message open for the test to answer. The two constants are package tree keys
''' that differ only in their version part. Application descriptions take the form
''' name:PackageGuid_Id, and the asserts on Label_CTXDESC check that form after Publish and after
''' Sync.
''' </summary>
Public Class SyncTests
    Private Const NotepadOld As String = "5f1c2a3e-1111-4c6b-9a1e-0a0a0a0a0a01_9e0b7d10-1111-4f00-8a00-000000000003"
    Private Const NotepadNew As String = "5f1c2a3e-1111-4c6b-9a1e-0a0a0a0a0a01_9e0b7d10-1111-4f00-8a00-000000000007"

    ''' <summary>Selects VLC's shortcut and opens the publish dialog.</summary>
    Private Function OpenPublish() As Dialog_Props
        App.Connect()
        App.SelectAppV("[{Common Programs}]\VideoLAN\VLC media player.lnk")
        ' Post lets the dialog open without blocking this thread, and WaitFor then picks the
        ' dialog up.
        App.Post(Sub() App.Form.Button_Publish.PerformClick())
        Return App.WaitFor(Of Dialog_Props)(Function(d) True)
    End Function

    <Fact>
    Public Sub PublishRefusesBadInputThenCreatesTheApplicationWithTheEntitledGroups()
        Dim dialog As Dialog_Props = OpenPublish()
        ' The display name is filled in from the shortcut's name.
        Assert.Equal("VLC media player", App.OnUI(dialog, New Func(Of String)(Function() dialog.TextBox_DisplayName.Text)))
        App.OnUI(dialog, New Action(Sub() dialog.TextBox_DisplayName.Text = ""))
        ' Each OK click is queued with BeginInvoke so that its refusal message can be answered
        ' from here.
        dialog.BeginInvoke(New Action(Sub() dialog.OK_Button.PerformClick()))
        Assert.Contains("You must enter a Display Name", App.Answer("OK"))
        App.OnUI(dialog, New Action(Sub()
                          dialog.TextBox_DisplayName.Text = "Notepad++"
                          ' Dialog folders use the same path keys as the farm tree, and this
                          ' folder already holds an application with that name.
                          dialog.TreeView_XA6Folders.SelectedNode = dialog.TreeView_XA6Folders.Nodes.Find("Applications/App-V", True)(0)
                      End Sub))
        dialog.BeginInvoke(New Action(Sub() dialog.OK_Button.PerformClick()))
        Assert.Contains("exists already", App.Answer("OK"))
        App.OnUI(dialog, New Action(Sub() dialog.TextBox_DisplayName.Text = "VLC media player"))
        dialog.BeginInvoke(New Action(Sub() dialog.OK_Button.PerformClick()))
        ' With a valid name and folder, the last refusal is for having no server or worker group
        ' ticked.
        Assert.Contains("You must select at least one XenApp Server or Worker Group", App.Answer("OK"))
        App.OnUI(dialog, New Action(Sub()
                          dialog.ListBox_selCTXWGroups.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "App-V Servers").Checked = True
                          ' The program drops some characters from these folder names: "Media
                          ' (x64)" is stored as "Media x64" and "Media: Video" as "Media Video",
                          ' as checked at the end.
                          dialog.TextBox_ClientFolder.Text = "Media (x64)"
                          dialog.TextBox_StartMenuFolder.Text = "Media: Video"
                          dialog.OK_Button.PerformClick()
                      End Sub))
        Assert.Contains("""VLC media player"" created successfully", App.Answer("OK"))
        App.Done()
        ' The new application is selected in the farm tree, under the folder chosen in the dialog.
        Assert.Equal("VLC media player|Applications/App-V", App.UI(Function() App.Form.TreeView_XA6Farm.SelectedNode.Text & "|" & App.Form.TreeView_XA6Farm.SelectedNode.Parent.Name))
        ' Here the Id part is 5, after the package GUID and an underscore.
        Assert.Equal("VLC media player:5f1c2a3e-5555-4c6b-9a1e-0a0a0a0a0a05_5", App.UI(Function() App.Form.Label_CTXDESC.Text))
        Assert.StartsWith("XDAppVLauncher.exe ", App.UI(Function() App.Form.Label_CTXCOmm.Text))
        ' Users come from the package's entitlements, since none are chosen in the dialog.
        Assert.Equal({"ACME\Media Users"}, App.Texts(App.Form.ListBox_CTXUsers))
        Assert.Equal({"App-V Servers"}, App.Texts(App.Form.ListBox_CTXWGroups))
        Assert.Equal("Media x64|Media Video", App.UI(Function() App.Form.Label_CTXClientFolder.Text & "|" & App.Form.Label_CTXStartMenuFolder.Text))
    End Sub

    <Fact>
    Public Sub PublishToAFolderDeletedMeanwhileIsToldItFailed()
        Dim dialog As Dialog_Props = OpenPublish()
        App.OnUI(dialog, New Action(Sub()
                          dialog.TreeView_XA6Folders.SelectedNode = dialog.TreeView_XA6Folders.Nodes.Find("Applications/Utilities", True)(0)
                          dialog.ListBox_selCTXWGroups.Items(0).Checked = True
                      End Sub))
        ' The folder is removed from the farm after the open dialog chose it, so creation meets a
        ' folder that no longer exists.
        App.ChangeFarm(Sub(farm) farm.Elements().Where(Function(e) e.@FolderPath = "Applications/Utilities").Remove())
        dialog.BeginInvoke(New Action(Sub() dialog.OK_Button.PerformClick()))
        ' The failure is reported in a message box, which is answered here.
        Assert.Contains("Failed to create application", App.Answer("OK"))
        App.Done()
    End Sub

    ''' <summary>Right-clicks the application and uses Find App-V Package.</summary>
    Private Sub FindPackage(id As String)
        App.SelectFarm(id)
        App.MenuOnNode(id, Function() App.Form.FindAppVPackageToolStripMenuItem)
    End Sub

    ''' <summary>The newer version's Id is 10, after the current 3 as a number but not as text.</summary>
    <Fact>
    Public Sub FindSelectsThePackageAndOffersTheNewerVersion()
        App.Connect()
        ' Application 105 refers to the version in NotepadOld, yet the selection ends on
        ' NotepadNew.
        FindPackage("105")
        Assert.Contains("An update is available", App.Answer("OK"))
        App.Done()
        Assert.Equal(NotepadNew, App.UI(Function() App.Form.TreeView_AppV.SelectedNode.Name))
        ' Red on the sync button marks an application that is behind the selected package.
        Assert.Equal("True|Red", App.UI(Function() App.Form.Button_SyncPack.Visible & "|" & App.Form.Button_SyncPack.ForeColor.Name))
    End Sub

    <Fact>
    Public Sub FindOnAnApplicationThatIsNotFromAppVIsTold()
        App.Connect()
        App.SelectFarm("101")
        App.Post(Sub() App.Form.FindAppVPackageToolStripMenuItem.PerformClick())
        Assert.Contains("not related to an App-V package", App.Answer("OK"))
    End Sub

    ''' <summary>A package that evaluation mode does not list, a version since deleted from the server
    ''' (whose newer version is offered and cancelled), and a description that names no package.</summary>
    <Fact>
    Public Sub FindOnAPackageItCannotListIsTold()
        App.Connect()
        ' Application 107's package is not among the five listed in evaluation mode.
        FindPackage("107")
        Assert.Contains("Unable to locate App-V package", App.Answer("OK"))
        App.Done()
        App.ChangeFarm(Sub(farm)
                           ' Version Id 8 is not on the server, so the current version cannot be
                           ' located, but a newer one is still offered.
                           farm.<Application>.Single(Function(a) a.@ApplicationId = "105").@Description = "Notepad++:5f1c2a3e-1111-4c6b-9a1e-0a0a0a0a0a01_8"
                           ' A description without a colon names no package at all.
                           farm.<Application>.Single(Function(a) a.@ApplicationId = "106").@Description = "7-Zip File Manager"
                       End Sub)
        FindPackage("105")
        Assert.Contains("Unable to locate App-V package", App.Answer("OK"))
        ' Cancel declines the offered update.
        Assert.Contains("An update is available", App.Answer("Cancel"))
        App.Done()
        FindPackage("106")
        Assert.Contains("Cannot find the current package or any updates", App.Answer("OK"))
        App.Done()
    End Sub

    <Fact>
    Public Sub SyncMovesTheApplicationToTheSelectedVersionAndItsEntitlements()
        App.Connect()
        FindPackage("105")
        App.Answer("OK")
        App.Done()
        ' Sync moves application 105 from Id 3 to the selected Id 10, as the description then
        ' shows.
        App.UI(Sub() App.Form.Button_SyncPack.PerformClick())
        Assert.Equal("105", App.UI(Function() App.Form.TreeView_XA6Farm.SelectedNode.Name))
        Assert.Equal("Notepad++:5f1c2a3e-1111-4c6b-9a1e-0a0a0a0a0a01_10", App.UI(Function() App.Form.Label_CTXDESC.Text))
        ' The entitlements are replaced with the new version's groups: one group is added, and the
        ' group not entitled to it is removed and logged.
        Assert.Equal({"ACME\Developers", "ACME\Notepad Users"}, App.Texts(App.Form.ListBox_CTXUsers))
        Assert.Contains("Removing ""ACME\Former Staff""", App.Logged())
    End Sub

    <Fact>
    Public Sub SynchroniseAssignedGroupsGivesEveryAppVApplicationItsEntitlements()
        App.Connect()
        App.ChangeFarm(Sub(farm) farm.<Application>.Single(Function(a) a.@ApplicationId = "107").@Description = "Paint.NET")
        ' This menu item on the App-V folder gives every application in it its package's
        ' entitlements in one pass.
        App.MenuOnNode("Applications/App-V", Function() App.Form.ToolStripMenuItem1)
        Assert.Contains("Synchronisation complete", App.Answer("OK"))
        App.Done()
        App.SelectFarm("105")
        ' Application 105 loses the group that is not entitled to its package.
        Assert.Equal({"ACME\Notepad Users"}, App.Texts(App.Form.ListBox_CTXUsers))
        App.SelectFarm("106")
        Assert.Equal({"ACME\Archive Users", "ACME\Helpdesk"}, App.Texts(App.Form.ListBox_CTXUsers))
        App.SelectFarm("107")
        ' Application 107 gets its package's groups once its description was changed above.
        Assert.Equal({"ACME\Paint Users"}, App.Texts(App.Form.ListBox_CTXUsers))
        Assert.EndsWith("Synchronisation Complete" & vbNewLine, App.Logged())
    End Sub

    <Fact>
    Public Sub CitrixReportsDescribeEachApplication()
        App.Connect()
        App.SelectFarm("Farm")
        Dim report As String = App.Report(Sub()
                                              App.Form.RadioButton_CTXRep1.Checked = True
                                              App.Form.Button_CTXReport.PerformClick()
                                          End Sub)
        ' The first report covers all 7 applications in the farm.
        Assert.Contains(" - Total Applications: 7", report)
        Assert.Contains("Word 2010" & vbNewLine & "Enabled:" & vbTab & vbTab & "True", report)
        ' Each entry in a list is followed by a comma and a space.
        Assert.Contains("Users:" & vbTab & vbTab & vbTab & "ACME\Office Users, ", report)
        Assert.Contains("Servers:" & vbTab & vbTab & "XA65-LON01, XA65-LON02, ", report)
        Assert.Contains("WorkerGroup: " & vbTab & vbTab & "Office Servers, ", report)
        Assert.Contains("App-V Package:" & vbTab & "7-Zip", report)
        report = App.Report(Sub()
                                App.Form.RadioButton_CTXRep2.Checked = True
                                App.Form.Button_CTXReport.PerformClick()
                            End Sub)
        ' The second report covers a subset: 3 of the 7 applications.
        Assert.Contains(" - Total Applications: 3", report)
        Assert.DoesNotContain("Word 2010", report)
    End Sub
End Class
