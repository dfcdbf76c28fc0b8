Imports System.Reflection

Public Class RuleTests
    ''' <summary>No serial here passes a numeric check; each is refused with its own message.</summary>
    <Theory>
    <InlineData("xxxxxxxx-xxxxxxxx", "Restricted to five App-V packages")>
    <InlineData("00000000-00000000", "Restricted to one App-V package")>
    <InlineData("r1234-q123", "Incorrect product code format")>
    <InlineData("a1234567-b1234567", "Incorrect product code format")>
    <InlineData("r0000001-q0000001", "Invalid License serial number:r0000001-q0000001")>
    Public Sub LicenceCheckRefusals(serial As String, message As String)
        App.Start()
        App.Post(Sub() App.Form.lic_check(serial))
        Assert.Contains(message, App.Answer("OK"))
        App.Done()
        ' Each refusal must also leave the program unactivated, read once Done has returned.
        Assert.Equal("False", App.Form.str_Activated)
    End Sub

    <Fact>
    Public Sub DisplayNamesAndPowerShellTextAreMadeSafe()
        App.Start()
        ' Parentheses, dots, double quotes, backslashes and square brackets are dropped and the
        ' spaces are kept, so "(v1.2)" becomes "v12" and "\y" becomes "y".
        Assert.Equal("My App v12 x y z", App.Form.stripchars("My App (v1.2) ""x"" \y [z]"))
        ' psescape and QuotePS are non-public instance methods, so they are reached through
        ' reflection.
        Dim psescape As MethodInfo = GetType(Form1).GetMethod("psescape", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A backtick goes before each double quote, dollar sign, backtick and typographic opening
        ' quote, which is how a PowerShell double-quoted string escapes them.
        Assert.Equal("a`""b`$c``d`" & ChrW(&H201C) & "e", psescape.Invoke(App.Form, {"a""b$c`d" & ChrW(&H201C) & "e"}))
        Dim quotePS As MethodInfo = GetType(Form1).GetMethod("QuotePS", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The text is wrapped in single quotes and each apostrophe is doubled; $ and ` stay as
        ' they are because PowerShell does not expand them in single-quoted strings.
        Assert.Equal("'O''Brien $x `y'", quotePS.Invoke(App.Form, {"O'Brien $x `y"}))
    End Sub

    ''' <summary>
    ''' A shortcut's icon path loses its folder and any ",index" suffix, so "pkg.exe.0.ico,0" gives
    ''' "pkg.exe.0.ico". A target that is only a COM local server takes its class's DefaultIcon in
    ''' the same way. A target with no match gives Notfound.
    ''' </summary>
    <Theory>
    <InlineData("[{ProgramFilesX86}]\Pkg\pkg.exe", "pkg.exe.0.ico")>
    <InlineData("[{ProgramFilesX86}]\Pkg\plain.exe", "plain.ico")>
    <InlineData("[{ProgramFilesX86}]\Pkg\noicon.exe", "noicon.exe")>
    <InlineData("[{ProgramFilesX86}]\Pkg\server.exe", "server.ico")>
    <InlineData("[{ProgramFilesX86}]\Pkg\comsrv.exe", "comsrv.exe")>
    <InlineData("[{ProgramFilesX86}]\Pkg\other.exe", "Notfound")>
    Public Sub ManifestIconsAreFoundByShortcutThenByClass(target As String, icon As String)
        App.Start()
        ' GetMyIcon reads the manifest from the form's temporary folder, so the test writes one
        ' there first.
        IO.File.WriteAllText(IO.Path.Combine(App.Form.tempwdir, "AppxManifest.xml"),
            <Package xmlns="http://schemas.microsoft.com/appx/2010/manifest" xmlns:appv="http://schemas.microsoft.com/appv/2010/manifest">
                <appv:Extensions>
                    <appv:Extension><appv:Shortcut><appv:Target>[{ProgramFilesX86}]\Pkg\pkg.exe</appv:Target><appv:Icon>[{Windows}]\Installer\pkg.exe.0.ico,0</appv:Icon></appv:Shortcut></appv:Extension>
                    <appv:Extension><appv:Shortcut><appv:Target>[{ProgramFilesX86}]\Pkg\plain.exe</appv:Target><appv:Icon>[{Windows}]\plain.ico</appv:Icon></appv:Shortcut></appv:Extension>
                    <appv:Extension><appv:Shortcut><appv:Target>[{ProgramFilesX86}]\Pkg\noicon.exe</appv:Target><appv:Icon>[{ProgramFilesX86}]\Pkg\noicon.exe</appv:Icon></appv:Shortcut></appv:Extension>
                    <appv:Extension><appv:COM><appv:Class><appv:LocalServer><appv:Path>[{ProgramFilesX86}]\Pkg\server.exe</appv:Path></appv:LocalServer><appv:DefaultIcon>[{ProgramFilesX86}]\Pkg\server.ico,1</appv:DefaultIcon></appv:Class></appv:COM></appv:Extension>
                    <appv:Extension><appv:COM><appv:Class><appv:LocalServer><appv:Path>[{ProgramFilesX86}]\Pkg\comsrv.exe</appv:Path></appv:LocalServer><appv:DefaultIcon>[{ProgramFilesX86}]\Pkg\comsrv.exe,1</appv:DefaultIcon></appv:Class></appv:COM></appv:Extension>
                </appv:Extensions>
            </Package>.ToString())
        Assert.Equal(icon, App.Form.GetMyIcon(target))
    End Sub

    <Fact>
    Public Sub PackageTokensBecomeLocalFoldersAndUnknownOnesStay()
        App.Start()
        ' A known folder token is replaced by the local special-folder path, and the rest of the
        ' path is kept.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Pkg\a.exe", App.Form.getlocalpath("[{ProgramFilesX86}]\Pkg\a.exe"))
        ' An unknown token is returned unchanged.
        Assert.Equal("[{Unknown}]\a.exe", App.Form.getlocalpath("[{Unknown}]\a.exe"))
    End Sub

    <Fact>
    Public Sub EnableDisableQueuesNothingForAnUnknownState()
        App.Connect()
        App.SelectFarm("103")
        App.UI(Sub()
                   ' The label is forced to a state that the button does not recognise.
                   App.Form.Label_CTXENABLED.Text = "Unknown"
                   App.Form.Button_CTXENDIS.PerformClick()
               End Sub)
        ' The button text still turns to Enable, while the label keeps the forced value.
        Assert.Equal("Unknown|Enable", App.UI(Function() App.Form.Label_CTXENABLED.Text & "|" & App.Form.Button_CTXENDIS.Text))
        ' Selecting another application and then going back reloads 103 from the farm, which still
        ' reads False, so nothing was changed there.
        App.SelectFarm("101")
        App.SelectFarm("103")
        Assert.Equal("False", App.UI(Function() App.Form.Label_CTXENABLED.Text))
    End Sub

    ''' <summary>The name part of "name:PackageGuid_Id" may hold "_" itself (7-Zip's here).</summary>
    <Fact>
    Public Sub FindSplitsTheDescriptionAtItsLastSeparators()
        App.Connect()
        ' Application 106's description points at the package whose key is checked below.
        App.SelectFarm("106")
        App.MenuOnNode("106", Function() App.Form.FindAppVPackageToolStripMenuItem)
        App.Done()
        Assert.Equal("5f1c2a3e-2222-4c6b-9a1e-0a0a0a0a0a02_9e0b7d10-2222-4f00-8a00-000000000004", App.UI(Function() App.Form.TreeView_AppV.SelectedNode.Name))
        ' Green marks a package that is already current, against Red in SyncTests when a newer
        ' version is offered.
        Assert.Equal("True|Green", App.UI(Function() App.Form.Button_SyncPack.Visible & "|" & App.Form.Button_SyncPack.ForeColor.Name))
    End Sub
End Class
