''' <summary>
''' Exercises the farm tree of the main form against fixed farm data. The tests cover building the
''' tree, showing the panels for applications, servers, worker groups and folders, and changing the
''' farm through buttons, context menus and the add/remove dialog. Tree nodes are found by key:
''' application Ids such as 105, server and worker group Ids, and slash-separated folder paths.
''' Steps that open a message box or a dialog are queued with Post, BeginInvoke or MenuOnNode, so
''' this thread can answer them with Answer or reach the dialog through WaitFor and OnUI. Changes
''' are checked on the form and in the text returned by Logged.
''' </summary>
Public Class FarmTests
    <Fact>
    Public Sub EnterInTheFarmBoxBuildsTheFarmTree()
        App.Start()
        App.UI(Sub()
                   App.Form.TextBox_XenAppDC.Text = App.FarmServer
                   App.PressEnter(App.Form.TextBox_XenAppDC)
               End Sub)
        Assert.Equal("ACMEFARM65", App.UI(Function() App.Form.Label_CTXFarm.Text))
        ' The four totals are applications, servers, worker groups and zones, in that order.
        Assert.Equal("7|3|3|2", App.UI(Function() App.Form.Label_CTXTotalApps.Text & "|" & App.Form.Label_CTXTotalServers.Text & "|" & App.Form.Label_CTXTotalWG.Text & "|" & App.Form.Label_CTXTotalZones.Text))
        ' Folder nodes are keyed by their full path, so a nested folder is found by its whole
        ' path.
        Assert.Equal("Tools", App.UI(Function() App.Form.TreeView_XA6Farm.Nodes.Find("Applications/Office/Tools", True)(0).Text))
        ' Server and worker group nodes are keyed by Id but show their names, so key and text
        ' differ.
        Assert.Equal("XA65-BER01", App.UI(Function() App.Form.TreeView_XA6Farm.Nodes.Find("XA-S03", True)(0).Text))
        Assert.Equal("Office Servers", App.UI(Function() App.Form.TreeView_XA6Farm.Nodes.Find("XA-W01", True)(0).Text))
    End Sub

    ''' <summary>
    ''' An empty name is tried as well as an unknown one, and both must give the same refusal.
    ''' </summary>
    <Theory>
    <InlineData("NOSUCHSERVER")>
    <InlineData("")>
    Public Sub AnUnknownFarmServerIsToldAndLeavesTheFarmDisconnected(server As String)
        App.Connect()
        App.Post(Sub()
                     App.Form.TextBox_XenAppDC.Text = server
                     App.Form.Button_RefreshXenApp.PerformClick()
                 End Sub)
        Assert.Contains("Unable to access XenApp Farm", App.Answer("OK"))
        ' The test connected first, so this shows that a failed refresh resets the farm label.
        Assert.Equal("Disconnected", App.UI(Function() App.Form.Label_CTXFarm.Text))
    End Sub

    <Fact>
    Public Sub SelectingAnApplicationShowsItsDetails()
        App.Connect()
        App.SelectFarm("105")
        Assert.True(App.UI(Function() App.Form.Panel_CITRIXAPP.Visible))
        ' Application 105 is enabled, so the button offers Disable; its start menu folder is
        ' App-V.
        Assert.Equal("ServerInstalled|XAppV_9001|True|Disable|XDAppVLauncher.exe Tm90ZXBhZCsr|App-V", App.UI(Function() String.Join("|", App.Form.Label_CTXAPPTYPE.Text, App.Form.Label_CTXBrName.Text, App.Form.Label_CTXENABLED.Text, App.Form.Button_CTXENDIS.Text, App.Form.Label_CTXCOmm.Text, App.Form.Label_CTXStartMenuFolder.Text)))
        Assert.Equal({"App-V Servers"}, App.Texts(App.Form.ListBox_CTXWGroups))
        Assert.Equal({"ACME\Former Staff", "ACME\Notepad Users"}, App.Texts(App.Form.ListBox_CTXUsers))
        App.SelectFarm("104")
        ' An application without a command line shows N/A; application 104 is published to two
        ' servers.
        Assert.Equal("N/A", App.UI(Function() App.Form.Label_CTXCOmm.Text))
        Assert.Equal({"XA65-LON01", "XA65-LON02"}, App.Texts(App.Form.ListBox_CTXSERVERS))
    End Sub

    <Fact>
    Public Sub SelectingAServerShowsItsDetails()
        App.Connect()
        App.SelectFarm("XA-S01")
        ' The fields are, in order: Id, zone, election preference, version, edition, logon mode,
        ' licence server with port, and session count.
        Assert.Equal("XA-S01|London|MostPreferred|6.5.7601|Platinum|AllowLogOns|CTXLIC01:27000|12", App.UI(Function() String.Join("|", App.Form.Label_CTXSRVId.Text, App.Form.Label_CTXSRVZone.Text, App.Form.Label_CTXSRVEP.Text, App.Form.Label_CTXSRVVer.Text, App.Form.Label_CTXSRVEd.Text, App.Form.Label_CTXSRVLogons.Text, App.Form.Label_CTXSRVLicSrv.Text, App.Form.Label_CTXSRVSessCount.Text)))
        Assert.Equal({"London Desktop", "Notepad"}, App.Texts(App.Form.ListBox_SRVApps))
        Assert.Equal({"Office Servers"}, App.Texts(App.Form.ListBoxCTXSRVWG))
    End Sub

    <Fact>
    Public Sub SelectingAWorkerGroupShowsItsDetails()
        App.Connect()
        App.SelectFarm("XA-W01")
        Assert.Equal("Servers that host Office|XA-W01|Office Servers", App.UI(Function() String.Join("|", App.Form.Label_CTXWGDESC.Text, App.Form.Label_CTXWGID.Text, App.Form.Label_CTXWGNAME.Text)))
        ' A worker group's panel lists its servers, its member groups, its OUs and the
        ' applications published to it.
        Assert.Equal({"XA65-LON01", "XA65-LON02"}, App.Texts(App.Form.ListBox_CTXWGSERVERS))
        Assert.Equal({"ACME\XenApp Office Servers"}, App.Texts(App.Form.ListBox_CTXWGGroups))
        Assert.Equal({"OU=Office,OU=XenApp,DC=acme,DC=local"}, App.Texts(App.Form.ListBox_CTXWGOU))
        Assert.Equal({"Word 2010"}, App.Texts(App.Form.ListBox_CTXWGAPPS))
    End Sub

    <Fact>
    Public Sub FarmAndFolderViewsListTheirContents()
        App.Connect()
        ' The farm root is keyed Farm and brings up the farm information panel.
        App.SelectFarm("Farm")
        Assert.True(App.UI(Function() App.Form.Panel_CitrixInfo.Visible))
        App.SelectFarm("Applications/Office")
        Assert.Equal({"Word 2010"}, App.Texts(App.Form.ListView_Appfolder))
        App.SelectFarm("Servers/London")
        Assert.Equal({"XA65-LON01", "XA65-LON02"}, App.Texts(App.Form.ListView_SRVFolder))
        App.SelectFarm("Servers")
        ' The Servers root lists all three servers, while a zone folder such as London lists only
        ' its own two.
        Assert.Equal(3, App.Texts(App.Form.ListView_SRVFolder).Length)
        App.SelectFarm("WorkerGroups/Production")
        ' The worker group folder list is reached as the first ListView inside its panel.
        Assert.Equal({"App-V Servers", "Office Servers"}, App.Texts(App.Form.Panel_WGFolder.Controls.OfType(Of ListView)().First()))
        App.SelectFarm("WorkerGroups")
        ' The WorkerGroups root lists three worker groups, one more than the Production folder
        ' holds.
        Assert.Equal(3, App.Texts(App.Form.Panel_WGFolder.Controls.OfType(Of ListView)().First()).Length)
    End Sub

    <Fact>
    Public Sub PropertiesOnAFolderListItemSelectsItInTheTree()
        App.Connect()
        App.SelectFarm("Servers")
        App.UI(Sub()
                   ' Items in the folder list are keyed by server Id, as the tree nodes are.
                   Dim item As ListViewItem = App.Form.ListView_SRVFolder.Items.Find("XA-S02", False)(0)
                   ' The click lands two pixels inside the item's bounds, so that item is the one
                   ' under the pointer when Properties is clicked.
                   App.RightClick(App.Form.ListView_SRVFolder, New Point(item.Bounds.X + 2, item.Bounds.Y + 2))
                   App.Form.PropertiesToolStripMenuItem.PerformClick()
               End Sub)
        ' Properties moves the tree selection to the matching node, and that fills the server
        ' panel.
        Assert.Equal("XA-S02", App.UI(Function() App.Form.TreeView_XA6Farm.SelectedNode.Name))
        Assert.Equal("London", App.UI(Function() App.Form.Label_CTXSRVZone.Text))
    End Sub

    <Fact>
    Public Sub EnableDisableFlipsTheApplicationAndTheFarmKeepsIt()
        App.Connect()
        App.SelectFarm("102")
        ' Application 102 starts enabled, so one click disables it and the button then offers
        ' Enable.
        App.UI(Sub() App.Form.Button_CTXENDIS.PerformClick())
        Assert.Equal("False|Enable", App.UI(Function() App.Form.Label_CTXENABLED.Text & "|" & App.Form.Button_CTXENDIS.Text))
        ' The log's last line records the application Id and its new state.
        Assert.EndsWith("Application ID: 102 Enabled: False" & vbNewLine, App.Logged())
        ' Reconnecting without the shipped farm data reloads what the farm now holds, so the
        ' disabled state is read back from the farm and not from the form.
        App.Connect(shippedFarm:=False)
        App.SelectFarm("102")
        Assert.Equal("False|Enable", App.UI(Function() App.Form.Label_CTXENABLED.Text & "|" & App.Form.Button_CTXENDIS.Text))
        App.UI(Sub() App.Form.Button_CTXENDIS.PerformClick())
        Assert.Equal("True|Disable", App.UI(Function() App.Form.Label_CTXENABLED.Text & "|" & App.Form.Button_CTXENDIS.Text))
    End Sub

    <Fact>
    Public Sub AddServersAndWorkerGroupsOffersOnlyTheUnassigned()
        App.Connect()
        App.SelectFarm("101")
        App.MenuOnNode("101", Function() App.Form.AddServerWorkerGroupToolStripMenuItem)
        Dim dialog As Dialog_AddRem = App.WaitFor(Of Dialog_AddRem)(Function(d) True)
        ' Only the servers and worker groups not yet assigned to application 101 are offered.
        Assert.Equal({"XA65-BER01", "XA65-LON02"}, App.Texts(dialog.ListBox_DselCTXSERVERS))
        Assert.Equal({"App-V Servers", "Office Servers"}, App.Texts(dialog.ListBox_DselCTXWGroups))
        ' BeginInvoke queues the click on the dialog's thread, leaving this thread free to answer
        ' the warning that nothing is ticked.
        dialog.BeginInvoke(New Action(Sub() dialog.OK_Button.PerformClick()))
        Assert.Contains("You must select", App.Answer("OK"))
        App.OnUI(dialog, New Action(Sub()
                          For Each item As ListViewItem In dialog.ListBox_DselCTXSERVERS.Items.Cast(Of ListViewItem).Concat(dialog.ListBox_DselCTXWGroups.Items.Cast(Of ListViewItem))
                              item.Checked = True
                          Next
                          dialog.OK_Button.PerformClick()
                      End Sub))
        App.Done()
        Assert.Equal("101", App.UI(Function() App.Form.TreeView_XA6Farm.SelectedNode.Name))
        ' Adding the two offered servers gives 3, so the application had 1 server before.
        Assert.Equal(3, App.Texts(App.Form.ListBox_CTXSERVERS).Length)
        Assert.Contains("Adding Server: XA65-BER01", App.Logged())
        App.MenuOnNode("101", Function() App.Form.AddServerWorkerGroupToolStripMenuItem)
        ' With everything assigned, the menu item refuses with a message instead of opening the
        ' dialog.
        Assert.Contains("There are no more", App.Answer("OK"))
    End Sub

    <Fact>
    Public Sub RemoveServersTakesTheTickedOnesAway()
        App.Connect()
        App.SelectFarm("104")
        App.MenuOnNode("104", Function() App.Form.RemoveServerWorkerGroupToolStripMenuItem)
        Dim dialog As Dialog_AddRem = App.WaitFor(Of Dialog_AddRem)(Function(d) True)
        ' Remove offers only the servers already assigned to application 104.
        Assert.Equal({"XA65-LON01", "XA65-LON02"}, App.Texts(dialog.ListBox_DselCTXSERVERS))
        App.OnUI(dialog, New Action(Sub()
                          ' Only one server is ticked, so the other one stays assigned.
                          dialog.ListBox_DselCTXSERVERS.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "XA65-LON02").Checked = True
                          dialog.OK_Button.PerformClick()
                      End Sub))
        App.Done()
        Assert.Equal({"XA65-LON01"}, App.Texts(App.Form.ListBox_CTXSERVERS))
        Assert.Contains("Removing Server: XA65-LON02", App.Logged())
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndCancelKeepsTheApplication()
        App.Connect()
        App.SelectFarm("103")
        App.MenuOnNode("103", Function() App.Form.DeleteToolStripMenuItem)
        ' Cancel on the confirmation keeps the application, and the log ends with Cancelled.
        Assert.Contains("Are you sure that you want to delete Spell Checker?", App.Answer("Cancel"))
        App.Done()
        Assert.EndsWith("Cancelled" & vbNewLine, App.Logged())
        Assert.Single(App.UI(Function() App.Form.TreeView_XA6Farm.Nodes.Find("103", True)))
        App.MenuOnNode("103", Function() App.Form.DeleteToolStripMenuItem)
        ' The first OK confirms the delete, and the second dismisses the success message.
        App.Answer("OK")
        Assert.Contains("deleted successfully", App.Answer("OK"))
        App.Done()
        Assert.Empty(App.UI(Function() App.Form.TreeView_XA6Farm.Nodes.Find("103", True)))
        ' After the delete, the selection moves to the folder that held the application.
        Assert.Equal("Applications/Office/Tools", App.UI(Function() App.Form.TreeView_XA6Farm.SelectedNode.Name))
    End Sub
End Class
