''' <summary>
''' Drives the App-V side of the main form through the shared App helper and checks the results
''' against fixed package and farm data. Each test connects or starts the program, acts on the
''' form's controls on the UI thread, and then reads labels, trees and lists back. The two constants
''' are package tree keys: a package GUID, an underscore, then a version GUID. Actions that raise a
''' message box are queued with Post, so that Answer can dismiss the box and return its text, and
''' Done is called before later checks.
''' </summary>
Public Class AppVTests
    Private Const SevenZip As String = "5f1c2a3e-2222-4c6b-9a1e-0a0a0a0a0a02_9e0b7d10-2222-4f00-8a00-000000000004"
    Private Const Gimp As String = "5f1c2a3e-6666-4c6b-9a1e-0a0a0a0a0a06_9e0b7d10-6666-4f00-8a00-000000000006"

    <Fact>
    Public Sub EnterInTheAppVBoxShowsTheLastFivePackagesInEvaluationMode()
        App.Start()
        App.UI(Sub()
                   App.Form.TextBox_AppVMgmtSvr.Text = App.AppVServer
                   App.PressEnter(App.Form.TextBox_AppVMgmtSvr)
               End Sub)
        ' The totals read 7 packages and 7 applications while the tree below lists only five, so
        ' the labels count the whole server and the tree holds the evaluation-mode cut.
        Assert.Equal("APPV-MGMT01|7|7", App.UI(Function() App.Form.Label_appvsrvr.Text & "|" & App.Form.Label_AppVTotalPacks.Text & "|" & App.Form.Label_AppVTotalApps.Text))
        ' The same name appears twice because two versions of one package are both among the five
        ' shown, and the order of the nodes is checked as well as their text.
        Assert.Equal({"Notepad++", "7-Zip", "VLC media player", "GIMP 2", "Notepad++"}, App.UI(Function() App.Form.TreeView_AppV.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()))
        ' Find with True searches every level, so the package is located by its key wherever it
        ' sits, and its children are the package's shortcuts.
        Assert.Equal({"7-Zip File Manager", "7-Zip Help"}, App.UI(Function() App.Form.TreeView_AppV.Nodes.Find(SevenZip, True)(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()))
    End Sub

    <Fact>
    Public Sub AnUnknownAppVServerIsTold()
        ' Post queues the change and the click without waiting, because the refresh shows a
        ' message box that must be answered before the UI thread is free again.
        App.Connect()
        App.Post(Sub()
                     App.Form.TextBox_AppVMgmtSvr.Text = "NOSUCHSERVER"
                     App.Form.Button_RefreshAppV.PerformClick()
                 End Sub)
        Assert.Contains("Unable to access App-V packages", App.Answer("OK"))
        App.Done()
        ' The test connected first, so this shows that a failed refresh resets the label instead
        ' of keeping the last good server.
        Assert.Equal("Disconnected", App.UI(Function() App.Form.Label_appvsrvr.Text))
    End Sub

    <Fact>
    Public Sub SelectingAPackageShowsItsDetailsEntitlementsAndFarmApplications()
        App.Connect()
        App.SelectAppV(SevenZip)
        Assert.True(App.UI(Function() App.Form.Panel_APPVPROPS.Visible))
        ' The first two fields equal the two halves of the SevenZip key on either side of its
        ' underscore.
        Assert.Equal("5f1c2a3e-2222-4c6b-9a1e-0a0a0a0a0a02|9e0b7d10-2222-4f00-8a00-000000000004|True|4|9.20", App.UI(Function() String.Join("|", App.Form.Label_APPVPAckageGUID.Text, App.Form.Label_APPVVersionGUID.Text, App.Form.Label_APPVEnabled.Text, App.Form.Label_APPVPAckageID.Text, App.Form.Label_APPVVersion.Text)))
        ' The View test later compares this URL with the argument the package browser receives.
        Assert.StartsWith("file:///", App.UI(Function() App.Form.Label_APPVPackageURL.Text))
        Assert.Equal({"ACME\Archive Users", "ACME\Helpdesk"}, App.Texts(App.Form.ListBox_AppVUsers))
        ' Of the package's two shortcuts, only one has a farm application, and only that one is
        ' listed.
        Assert.Equal({"7-Zip File Manager"}, App.Texts(App.Form.ListView_AppVCTXApps))
        ' The farm's session drops while the farm still reads as connected.
        App.UI(Sub() App.Form.xarunspace.Dispose())
        ' After the session drop, selecting another package still fills its properties but leaves
        ' the farm list empty instead of failing.
        App.SelectAppV(Gimp)
        Assert.Equal("GIMP 2", App.UI(Function() App.Form.Label_APPVPROPS.Text))
        Assert.Empty(App.Texts(App.Form.ListView_AppVCTXApps))
    End Sub

    <Fact>
    Public Sub SelectingAShortcutShowsItsTargetAndTheIconFromThePackage()
        App.Connect()
        ' Shortcut nodes are keyed by their packaged .lnk path, with the folder token left in.
        App.SelectAppV("[{Common Programs}]\7-Zip\7-Zip File Manager.lnk")
        Assert.True(App.UI(Function() App.Form.Panel_APPVTARGET.Visible))
        ' The target and working folder keep their folder token, while the icon is given only by
        ' file name, with its index kept in the name.
        Assert.Equal("[{ProgramFilesX64}]\7-Zip\7zFM.exe|7-Zip File Manager|True|[{ProgramFilesX64}]\7-Zip|7zFM.exe.0.ico", App.UI(Function() String.Join("|", App.Form.Label_APPVTARGET.Text, App.Form.Label_APPVTDESC.Text, App.Form.Label_APPVTENABLED.Text, App.Form.Label_APPVTWORKDIR.Text, App.Form.Label_APPVTICON.Text)))
        ' Showing a shortcut leaves the package manifest in the form's temporary folder, which is
        ' where GetMyIcon reads it.
        Assert.True(IO.File.Exists(IO.Path.Combine(App.Form.tempwdir, "AppxManifest.xml")))
        Assert.NotNull(App.UI(Function() App.Form.PictureBox_appicon.Image))
    End Sub

    <Fact>
    Public Sub AppVReportsListTheTrimmedInventoryAndThePublishedApplications()
        App.Connect()
        ' Report runs the action and returns the text it produced; the first report lists the
        ' inventory trimmed to five, so a package outside those five is absent.
        Dim report As String = App.Report(Sub()
                                              App.Form.RadioButton_AppVRep1.Checked = True
                                              App.Form.Button_AppVReport.PerformClick()
                                          End Sub)
        Assert.Contains("5 Microsoft App-V Packages", report)
        Assert.Contains("Paint.NET", report)
        Assert.DoesNotContain("GIMP", report)
        Assert.Contains("Application Name:" & vbTab & "7-Zip File Manager", report)
        ' The farm data changes between the two reports, and the second report then shows
        ' application 107 under its new description.
        App.ChangeFarm(Sub(farm) farm.<Application>.Single(Function(a) a.@ApplicationId = "107").@Description = "Paint.NET")
        report = App.Report(Sub()
                                App.Form.RadioButton_AppVRep2.Checked = True
                                App.Form.Button_AppVReport.PerformClick()
                            End Sub)
        Assert.Contains("App-V Package:" & vbTab & "7-Zip", report)
        Assert.Contains("Citrix Application:" & vbTab & "Paint.NET", report)
    End Sub

    ''' <summary>The browser found first on the PATH here records how it was started.</summary>
    <Fact>
    Public Sub ViewStartsThePackageBrowserAndEnablesTheButtonAgain()
        App.Connect()
        App.SelectAppV(SevenZip)
        Dim browser As String = IO.Path.Combine(App.Data, "browser")
        IO.Directory.CreateDirectory(browser)
        ' The script writes its arguments to record and only afterwards renames that file to
        ' started, so the polling below never reads a half-written file.
        IO.File.WriteAllText(IO.Path.Combine(browser, "AppV5Browser.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & browser & "/record"" && mv """ & browser & "/record"" """ & browser & "/started""" & vbLf)
        ' The script needs execute permission before it can be started from PATH.
        Process.Start("chmod", "+x " & IO.Path.Combine(browser, "AppV5Browser.exe")).WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", browser & ":" & path)
        Try
            App.UI(Sub() App.Form.Button_AppVPackView.PerformClick())
        Finally
            ' PATH is restored in Finally so that a failing click cannot leave later tests
            ' starting the script.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        ' Under Mono the program's wait can end before the browser has written its record.
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until IO.File.Exists(IO.Path.Combine(browser, "started")) OrElse Date.Now > deadline
            Threading.Thread.Sleep(50)
        Loop
        ' The browser must have been given exactly the package URL shown in the properties panel.
        Assert.Equal(App.UI(Function() App.Form.Label_APPVPackageURL.Text), IO.File.ReadAllText(IO.Path.Combine(browser, "started")).Trim())
        Assert.True(App.UI(Function() App.Form.Button_AppVPackView.Enabled))
    End Sub
End Class
