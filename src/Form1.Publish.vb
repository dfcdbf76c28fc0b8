' Publishes an App-V package as a XenApp application and later keeps that application in step with
' newer package versions. It drives two PowerShell hosts: PowerShellHost runs the XenApp cmdlets
' and AppV_ps runs the App-V server cmdlets. Publishing reads the selected package and the choices
' in Dialog_Props, builds one New-XAApplication command in createxenapp, and attaches worker
' groups, servers and accounts to the returned ApplicationId. FindPackage and the sync button read
' the "name:PackageGuid_Id" text stored in the application Description to find the package and any
' newer version, then rewrite the Description and the accounts. Each Invoke here is followed by
' Commands.Clear, results pass as the strings "True", "False" or an id (often through the
' form-level success field), and progress is appended to a log by Logit.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces
Imports System.Text
Imports System.IO.Compression


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the package selected in TreeView_AppV and the choices in Dialog_Props, and turns each
    ''' into the string form the XenApp cmdlets take: flags become "0"/"1" and options become enum
    ''' names. It then creates the application through createxenapp, attaches groups, servers and
    ''' users to the returned ApplicationId, checks the result with Get-XAApplication, and rebuilds
    ''' the farm tree with the new node selected.
    ''' </summary>
    Private Sub Button_Publish_Click(sender As Object, e As EventArgs) Handles Button_Publish.Click


        ' The dialog may already be disposed or never shown, so any exception from disposing it is
        ' ignored.
        Try
            Dialog_Props.Dispose()
        Catch ex As Exception

        End Try

        Dim Str_configfile As String = Label_APPVPackageURL.Text.ToString


        Dim str_icon As String = Label_APPVTICON.Text.ToString
        ' The icon label holds a file name inside tempwdir. The joined path is only logged here,
        ' while the icon sent to XenApp comes from currenticon below.
        str_icon = tempwdir & "\" & str_icon
        Logit("Str_ICON: " & str_icon)


        ' Cancel stops here, before anything is created on the farm.
        If Dialog_Props.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Dialog_Props.Dispose()
            Exit Sub
        End If

        'if published to server create empty app
        ' add users & servers depending on parameter set in form
        ' Configure
        ' Step 1 create empty published app
        Dim str_ApplicationType As String = "ServerInstalled"

        ' The Description records the package as "node text:PackageGuid_PackageId", for example
        ' "Office:abc_7". FindPackage and the sync button later parse it from the right, at the
        ' last ":" and the last "_".
        Dim str_descript As String = TreeView_AppV.SelectedNode.Text.ToString & ":" & _
                Label_APPVPAckageGUID.Text.ToString & "_" & _
            Label_APPVPAckageID.Text.ToString

        Dim str_args As String = TreeView_AppV.SelectedNode.Text.ToString
        ' The package name is Base64-encoded from UTF-8 so it sits on the launcher command line
        ' without spaces or quotes. For example "Ab" becomes "QWI=".
        str_args = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(str_args))

        ' stripchars removes slashes, colons, dots, brackets, quotes and similar characters from
        ' the display name before it is sent.
        Dim str_displayname = stripchars(Dialog_Props.TextBox_DisplayName.Text.ToString)
        ' Both folder values stay empty unless the dialog field has text, and an empty value is
        ' still passed to New-XAApplication as "".
        Dim str_clientfolder = ""
        If Dialog_Props.TextBox_ClientFolder.Text.ToString.Length > 0 Then
            str_clientfolder = Dialog_Props.TextBox_ClientFolder.Text.ToString
        End If
        Dim str_StartmenuFolder = ""
        If Dialog_Props.TextBox_StartMenuFolder.Text.ToString.Length > 0 Then
            str_StartmenuFolder = Dialog_Props.TextBox_StartMenuFolder.Text.ToString
        End If

        ' Each check box maps to a "1" or "0" string, which is spliced unquoted into the command.
        Dim str_addtodesktop As String = "0"
        If Dialog_Props.CheckBox_AddtoDesktop.CheckState = CheckState.Checked Then
            str_addtodesktop = "1"
        End If

        Dim str_addtoStartMenu As String = "0"
        If Dialog_Props.CheckBox_AddtoStartMenu.CheckState = CheckState.Checked Then
            str_addtoStartMenu = "1"
        End If

        ' Legacy audio is either "None" or "Basic". The minimum-requirement box maps separately to
        ' AudioRequired.
        Dim str_legacyaudio As String = "None"
        If Dialog_Props.CheckBox_LegAudio.CheckState = CheckState.Checked Then
            str_legacyaudio = "Basic"
        End If


        Dim str_legaudmin As String = "0"
        If Dialog_Props.CheckBox_LegAudMin.CheckState = CheckState.Checked Then
            str_legaudmin = "1"
        End If


        Dim str_enclevel As String = "Basic"
        ' The combo text is matched exactly, so any text not listed, including an empty box,
        ' leaves "Basic". The chosen names are passed as the EncryptionLevel value.
        Select Case Dialog_Props.ComboBox_EncryptionLevel.Text.ToString
            Case "128-Bit Login Only (RC5)"
                str_enclevel = "Logon"
            Case "40-Bit (RC5)"
                str_enclevel = "Bits40"
            Case "56-Bit (RC5)"
                str_enclevel = "Bits56"
            Case "128-Bit (RC5)"
                str_enclevel = "Bits128"
        End Select


        Dim str_enclevelmin As String = "0"
        If Dialog_Props.CheckBox_EncMin.CheckState = CheckState.Checked Then
            str_enclevelmin = "1"
        End If

        ' currenticon is passed as -EncodedIconData, and createxenapp substitutes defaulticon when
        ' it is empty.
        Dim str_icondata As String = currenticon

        Dim str_printerwait As String = "1"
        If Dialog_Props.CheckBox_WaitPrinter.CheckState = CheckState.Checked Then
            str_printerwait = "0"
        End If


        Dim str_SSLTLS As String = "0"
        If Dialog_Props.CheckBox_SSLTLS.CheckState = CheckState.Checked Then
            str_SSLTLS = "1"
        End If

        'time stamp
        Dim date1 As Date = #8/15/2015#
        ' Seconds elapsed since date1, minus 100000, converted to Integer by rounding, give the
        ' browser name its suffix. For example 200000.6 seconds gives 100001 and the name
        ' "XAppV_100001".
        Dim diffnumeric As Integer = (Date.Now - date1).TotalSeconds - 100000
        Dim str_browsername As String = "XAppV_" & diffnumeric

        Dim str_Enabled As String = Label_APPVEnabled.Text.ToString
        ' Only the exact label text "True" gives "1". Any other text, including empty, gives "0".
        If str_Enabled = "True" Then : str_Enabled = "1" : Else : str_Enabled = "0"
        End If


        Dim CXappfolder = ""
        ' Uses the selected folder node's Name, which the folder tree keeps in its Tag. With no
        ' selection the exception is swallowed and the empty value falls back below.
        Try : CXappfolder = Dialog_Props.TreeView_XA6Folders.Tag.ToString : Catch ex As Exception : End Try
        If CXappfolder.ToString.Count = 0 Then CXappfolder = "Applications"

        ' Arguments are positional, so the package text becomes the Description and the Base64 name
        ' becomes the launcher argument.
        Dim createapp = createxenapp(str_ApplicationType,
                                    str_displayname,
                                    str_browsername,
                                    str_Enabled,
                                    str_descript,
                                    str_args,
                                    CXappfolder,
                                    str_icondata,
                                    str_clientfolder,
                                    str_StartmenuFolder,
                                    str_addtodesktop,
                                    str_addtoStartMenu,
                                    str_legacyaudio,
                                    str_legaudmin,
                                    str_enclevel,
                                    str_enclevelmin,
                                    str_printerwait,
                                    str_SSLTLS)
        ' createxenapp returns either the ApplicationId or the string "False". The id is spliced
        ' unquoted into every later XenApp command.
        If createapp = "False" Then : MsgBox("Failed to create application.",
                                             vbOKOnly + vbExclamation) : Exit Sub : End If

        'Add groups selected on the properties page
        '------------------------------------------------------------------------------------
        For Each li As ListViewItem In Dialog_Props.ListBox_selCTXWGroups.Items
            ' Only checked groups are added. Each adds one queued script, and all of them run in
            ' the single Invoke after the server loop.
            If li.Checked Then
                PowerShellHost.AddScript("Add-XAApplicationWorkerGroup " & createapp & " -WorkerGroupNames """ & psescape(li.Text.ToString) & """")
            End If
        Next

        'Add servers selected on the properties page
        '------------------------------------------------------------------------------------
        For Each li2 As ListViewItem In Dialog_Props.ListBox_selCTXSERVERS.Items
            If li2.Checked Then
                PowerShellHost.AddScript("Add-XAApplicationServer " & createapp & " -ServerNames """ & psescape(li2.Text.ToString) & """")
            End If
        Next
        ' Runs the group and server scripts together and clears them, so the account scripts below
        ' start on an empty command list.
        PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()


        ' Every user in ListBox_AppVUsers is added, whether checked or not, each as its own
        ' Add-XAApplicationAccount script run in one Invoke.
        If ListBox_AppVUsers.Items.Count > 0 Then
            For Each li3 As ListViewItem In ListBox_AppVUsers.Items
                PowerShellHost.AddScript("Add-XAApplicationAccount " & createapp & " -Accounts """ & psescape(li3.Text.ToString) & """")
            Next
            PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()
        End If


        'test if created successfully
        '------------------------------------------------------------------------------------
        PowerShellHost.AddScript("Get-XAApplication " & createapp.ToString)
        ' Looks up the new id. Exactly one returned object counts as success.
        Dim app_test As Collections.ObjectModel.Collection(Of PSObject) = PowerShellHost.Invoke()
        PowerShellHost.Commands.Clear()
        If app_test.Count = 1 Then
            MsgBox("""" & str_displayname & """" & " created successfully.",
                   vbOKOnly + vbInformation)
            Logit("""" & str_displayname & """" & " created successfully.")
            buildCXtree()
            getappvctxapps()
            getappvctxapps()
            ' Farm tree nodes are keyed by ApplicationId, so Find with searchAllChildren True
            ' locates the new application. Indexing (0) throws if no node carries that key.
            Dim treeNode As TreeNode = TreeView_XA6Farm.Nodes.Find(createapp, True)(0)
            TreeView_XA6Farm.SelectedNode = treeNode
            TreeView_XA6Farm.Select()
        Else : MsgBox("Falied to create " & """" & str_displayname & """", vbOKOnly + vbInformation)
            Logit("Falied to create " & """" & str_displayname & """")
        End If

        Try
            ' The dialog is disposed on success and failure alike; the early exits above leave it
            ' as it is.
            Dialog_Props.Dispose()
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Builds one New-XAApplication script from the prepared values, runs it on PowerShellHost, and
    ''' returns the new ApplicationId as text, or "False". Quoted values pass through psescape so
    ''' embedded quotes, backticks and $ stay literal. Flags, enum names and the browser name are
    ''' inserted unquoted, so callers must pass plain tokens. The result travels through the
    ''' form-level success field, which this call overwrites.
    ''' </summary>
    Function createxenapp(str_ApplicationType As String,
                          str_displayname As String,
                          str_browsername As String,
                          str_Enabled As String,
                          str_descript As String,
                          str_args As String,
                          str_appfolder As String,
                          icondatastream As String,
                          str_clientfolder As String,
                          str_StartmenuFolder As String,
                          str_addtodesktop As String,
                          str_addtoStartMenu As String,
                          str_legacyaudio As String,
                          str_legaudmin As String,
                          str_enclevel As String,
                          str_enclevelmin As String,
                          str_printerwait As String,
                          str_SSLTLS As String)


        ' An empty icon is replaced by defaulticon before the command is built.
        If icondatastream.ToString.Length = 0 Then icondatastream = defaulticon


        ' LogFile creates tempwdir if needed and writes a header before this run's entries.
        LogFile()
        Logit("Creating XenApp Published Application")

        Logit("Application Type: " & str_ApplicationType & vbNewLine &
            "DisplayName: " & str_displayname & vbNewLine &
            "BrowserName: " & str_browsername & vbNewLine &
            "Enabled: " & str_Enabled & vbNewLine &
            "CommandlineExecutable: " & """XDAppVLauncher.exe" & " " & str_args & """" & vbNewLine &
            "Description: " & str_descript & vbNewLine &
            "FolderPath: " & str_appfolder & vbNewLine)
        ' Fixed settings hide the application when disabled and give it 32-bit colour and a
        ' 1024x768 window. The launcher command line is XDAppVLauncher.exe followed by the Base64
        ' argument, all inside one quoted string.
        PowerShellHost.AddScript("New-XAApplication " &
                 "-ApplicationType " & str_ApplicationType & " " &
                "-DisplayName " & """" & psescape(str_displayname) & """" & " " &
                "-BrowserName " & str_browsername & " " &
                "-Enabled " & str_Enabled & " " &
                "-CommandLineExecutable " & """" & "XDAppVLauncher.exe" & " " & psescape(str_args) & """" & " " &
                "-Description " & """" & psescape(str_descript) & """" & " " &
                "-FolderPath " & """" & psescape(str_appfolder) & """" & " " &
                "-EncodedIconData " & """" & psescape(icondatastream) & """" & " " &
                "-ClientFolder " & """" & psescape(str_clientfolder) & """" & " " &
                "-AddToClientStartMenu " & str_addtoStartMenu & " " &
                "-StartMenuFolder " & """" & psescape(str_StartmenuFolder) & """" & " " &
                "-AddToClientDesktop " & str_addtodesktop & " " &
                "-AudioType " & str_legacyaudio & " " &
                "-AudioRequired " & str_legaudmin & " " &
                "-EncryptionLevel " & str_enclevel & " " &
                "-EncryptionRequired " & str_enclevelmin & " " &
                "-WaitOnPrinterCreation " & str_printerwait & " " &
                "-SslConnectionEnabled " & str_SSLTLS & " " &
                "-HideWhenDisabled 1 " &
                "-ColorDepth Colors32Bit -WindowType 1024x768")

        Dim newapp As String = "New-XAApplication " &
                "-ApplicationType " & str_ApplicationType & " " &
                "-DisplayName " & """" & str_displayname & """" & " " &
                "-BrowserName " & str_browsername & " " &
                "-Enabled " & str_Enabled & " " &
                "-CommandLineExecutable " & """" & "XDAppVLauncher.exe" & " " & str_args & """" & " " &
                "-Description " & """" & str_descript & """" & " " &
                "-FolderPath " & """" & str_appfolder & """" & " " &
                "-ClientFolder " & """" & str_clientfolder & """" & " " &
                "-AddToClientStartMenu " & str_addtoStartMenu & " " &
                "-StartMenuFolder " & """" & str_StartmenuFolder & """" & " " &
                "-AddToClientDesktop " & str_addtodesktop & " " &
                "-AudioType " & str_legacyaudio & " " &
                "-AudioRequired " & str_legaudmin & " " &
                "-EncryptionLevel " & """" & str_enclevel & """" & " " &
                "-EncryptionRequired " & str_enclevelmin & " " &
                "-WaitOnPrinterCreation " & str_printerwait

        Dim output As Collections.ObjectModel.Collection(Of PSObject)

        ' An exception from Invoke, or no object back from it (New-XAApplication wrote only an
        ' error), leaves "False". Success is replaced by the ApplicationId taken from the first
        ' returned object.
        success = "False"
        Try
            output = PowerShellHost.Invoke() : If output.Count > 0 Then success = "True"
        Catch ex As Exception
        End Try
        PowerShellHost.Commands.Clear()

        If success = "True" Then
            ' Members("ApplicationId") reads the property by name from the first returned
            ' PSObject. The id replaces "True" in success, so callers see either "False" or an id.
            success = output.Item(0).Members("ApplicationId").Value.ToString
            Logit("Created Application Id: " & success)
        Else
            Logit("Failed to create application")

        End If

        Return success
    End Function

    ''' <summary>
    ''' Removes / ; : # . * ? = &lt; &gt; | ( ) and the single quote through a regex character
    ''' class, then [ ] the double quote and the backslash by plain Replace. Spaces and letters are
    ''' kept, so "My App (x64) v1.0" becomes "My App x64 v10". No return type is declared, so the
    ''' result comes back as Object.
    ''' </summary>
    Public Function stripchars(ByVal mystring As String)
        mystring = System.Text.RegularExpressions.Regex.Replace(mystring, "[/;:#.*?=<>|()']", String.Empty)
        mystring = Replace(mystring, "[", String.Empty)
        mystring = Replace(mystring, "]", String.Empty)
        mystring = Replace(mystring, Chr(34), String.Empty)
        mystring = Replace(mystring, Chr(92), String.Empty)

        Return mystring
    End Function

    ''' <summary>
    ''' Prepares text for a double-quoted PowerShell string by putting a backtick before each
    ''' backtick, straight double quote and $, and before the curly quotes U+201C, U+201D and
    ''' U+201E, which PowerShell also treats as double quotes. For example a"b$c becomes a`"b`$c, so
    ''' the value can neither close the string nor expand a variable. Single quotes need no escape
    ''' inside double quotes and pass through unchanged.
    ''' </summary>
    Private Function psescape(ByVal value As Object) As String
        Dim raw As String = CStr(value)
        ' A Nothing value yields an empty string.
        If raw Is Nothing Then Return String.Empty
        Dim sb As New StringBuilder()
        For Each ch As Char In raw
            If ch = "`"c OrElse ch = """"c OrElse ch = "$"c OrElse ch = ChrW(&H201C) OrElse ch = ChrW(&H201D) OrElse ch = ChrW(&H201E) Then
                sb.Append("`"c)
            End If
            sb.Append(ch)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Hides the package properties panel and reconnects to the App-V server through MakeAppVConn
    ''' under a wait cursor, then shows the connection info panel.
    ''' </summary>
    Private Sub Button_RefreshAppV_Click(sender As Object, e As EventArgs) Handles Button_RefreshAppV.Click
        Panel_APPVPROPS.Visible = False
        Cursor = Cursors.WaitCursor
        MakeAppVConn()
        Panel_AppVInfo.Visible = True
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Ensures tempwdir exists and writes a separator and a start line. It is declared as a
    ''' Function but returns Nothing, and callers use it as a statement.
    ''' </summary>
    Function LogFile()
        If System.IO.Directory.Exists(tempwdir) = False Then : System.IO.Directory.CreateDirectory(tempwdir) : End If


        Logit("----------------------------------")
        Logit(" Logging Started" & vbNewLine)
    End Function


    ''' <summary>
    ''' Opens str_logfile in Append mode, which needs FileAccess.Write and creates the file when it
    ''' is missing. It writes one time-stamped line and closes the file again, so no handle stays
    ''' open between calls. The folder holding str_logfile must already exist, or the FileStream
    ''' constructor throws.
    ''' </summary>
    Sub Logit(ByVal msg As String)
        Dim fstream As New System.IO.FileStream(str_logfile, IO.FileMode.Append,
            IO.FileAccess.Write)
        Dim writer As New System.IO.StreamWriter(fstream)

        writer.Write("Date/Time: " & System.DateTime.Now.ToString & " --- " & msg & vbNewLine)
        ' Closing the writer flushes its buffer and closes the stream, so the later fstream.Close
        ' has no further effect.
        writer.Close()
        fstream.Close()

    End Sub


    ''' <summary>
    ''' Makes the package file available at AppVDownloadPath, which xtractfile reads. A UNC path
    ''' starting with \\ is used in place, without copying or checking, and reports "True". Any
    ''' other location is downloaded to appvtemp.zip in tempwdir and reports "True" only when
    ''' DownloadFile completes without an exception. The result is also left in the success field.
    ''' </summary>
    Function getAppVFile(appvfilename As String)
        success = "False"

        ' Deleting the previous copy first makes the File.Exists check below reflect only this
        ' download.
        If My.Computer.FileSystem.FileExists(tempwdir & "\" & "appvtemp.zip") = True Then : My.Computer.FileSystem.DeleteFile(tempwdir & "\" & "appvtemp.zip") : End If

        AppVDownloadPath = tempwdir & "\appvtemp.zip"
        If appvfilename.ToString.StartsWith("\\") Then : AppVDownloadPath = appvfilename : success = "True" : Else
            Try
                My.Computer.Network.DownloadFile(appvfilename, tempwdir & "\appvtemp.zip")
                success = "True"
            Catch ex As Exception

            End Try
            ' Testing the file rather than success reports a missing file however the download
            ' failed.
            If File.Exists(tempwdir & "\appvtemp.zip") = False Then
                MsgBox("Unable to retrieve App-V package file. Verify that the Package URL is valid and accessible.",
                       vbOKOnly + vbExclamation)
                Logit("Unable to retrieve App-V package file. Verify that the Package URL is valid and accessible.")
            End If
        End If
        Return success

    End Function

    ''' <summary>
    ''' Extracts the entry named extrfile from the package at AppVDownloadPath into tempwdir,
    ''' overwriting any existing file. entry.Name is the entry's file name without its folder, which
    ''' is why extrfile must be a bare name, and the first matching entry in the archive wins.
    ''' pkzipfile is not read, and nothing happens when the package file is absent.
    ''' </summary>
    Function xtractfile(extrfile As String, pkzipfile As String) 'do not include path of directory

        Dim appv_dest As String = tempwdir
        If File.Exists(AppVDownloadPath) Then
            Dim archive As ZipArchive = System.IO.Compression.ZipFile.OpenRead(AppVDownloadPath)
            ' Closed even when the extraction throws, so the package file is not left locked.
            Try
                For Each entry As ZipArchiveEntry In archive.Entries


                    If entry.Name = extrfile Then
                        ZipFileExtensions.ExtractToFile(entry, Path.Combine(appv_dest, entry.Name), True)

                        Exit For
                    End If
                Next
            Finally
                archive.Dispose()
                archive = Nothing
                appv_dest = Nothing
            End Try

        End If


    End Function

    ''' <summary>
    ''' Finds on the App-V server the package version recorded in the application's Description
    ''' (Label_CTXDESC), selects it in TreeView_AppV and checks for a newer version. Button_SyncPack
    ''' turns green when the recorded version is found and red after the user accepts an update.
    ''' Does nothing while Label_appvsrvr reads "Disconnected".
    ''' </summary>
    Sub FindPackage()
        Dim treeNode As TreeNode

        If Label_appvsrvr.Text <> "Disconnected" Then
            Dim AppVPackageVersionID As String = ""
            ' The Description must hold "name:PackageGuid_Id". For example "Pkg:abc_7" gives
            ' AppVPackageID "abc" and PackageVersionid "7". With no "_" after the last ":" the
            ' AppVPackageID is empty, and no package is found.
            Dim AppVPackageID As String = Mid(Label_CTXDESC.Text, InStrRev(Label_CTXDESC.Text, ":") + 1)
            AppVPackageID = Mid(AppVPackageID, 1, Math.Max(InStrRev(AppVPackageID, "_") - 1, 0))
            Dim PackageVersionid As String = Mid(Label_CTXDESC.Text, InStrRev(Label_CTXDESC.Text, "_") + 1)
            Dim UpDateAvail As String = "False"
            Dim NewID As String = ""
            Dim NewVersionID As String = ""
            ' Lists every package version on the server. Each item exposes Id, PackageGuid and
            ' VersionGuid.
            AppV_ps.AddScript("get-appvserverpackage")
            Dim output As Collections.ObjectModel.Collection(Of PSObject)
            output = AppV_ps.Invoke() : AppV_ps.Commands.Clear()
            For Each item In output
                ' Ids are matched as text here, and ordered as numbers below, so 10 comes after 9.
                If item.Members.Item("Id").Value.ToString = PackageVersionid Then
                    ' A match replaces the parsed id with the server's PackageGuid and records the
                    ' VersionGuid; together they form the tree node key used below.
                    AppVPackageID = item.Members.Item("PackageGuid").Value.ToString
                    AppVPackageVersionID = item.Members.Item("VersionGuid").Value.ToString
                    Button_SyncPack.ForeColor = Color.Green
                    Button_SyncPack.Visible = True
                    ' Queries the versions of the same package. Only the first returned item is
                    ' examined, and it counts as an update only when its numeric Id exceeds the
                    ' recorded one.
                    AppV_ps.AddScript("get-appvserverpackage -PackageID """ & psescape(AppVPackageID) & """")
                    Dim pck_output As Collections.ObjectModel.Collection(Of PSObject)
                    pck_output = AppV_ps.Invoke() : AppV_ps.Commands.Clear()

                    For Each item_cp In pck_output
                        If Val(item_cp.Members.Item("Id").Value) <= Val(PackageVersionid) Then : Exit For : End If
                        UpDateAvail = "True"
                        NewID = item_cp.Members.Item("PackageGuid").Value.ToString
                        NewVersionID = item_cp.Members.Item("VersionGuid").Value.ToString
                        Exit For
                    Next
                Else
                    ' Runs for each listed package whose Id differs from the recorded one,
                    ' querying all versions of the current AppVPackageID. No result, or an
                    ' exception from the query, shows a message and ends the method.
                    Logit("Cannot find Package ID: " & PackageVersionid)
                    Dim pkcnt As Integer = 0
                    AppV_ps.AddScript("get-appvserverpackage -PackageID """ & psescape(AppVPackageID) & """")
                    Dim pck_output As Collections.ObjectModel.Collection(Of PSObject)
                    Try
                        pck_output = AppV_ps.Invoke() : pkcnt = pck_output.Count
                    Catch ex As Exception
                    End Try
                    AppV_ps.Commands.Clear()
                    If pkcnt = 0 Then
                        MsgBox("Cannot find the current package or any updates.", vbOKOnly + vbExclamation)
                        Exit Sub
                    End If
                    For Each item_cp In pck_output
                        ' Every version with a higher numeric Id marks an update, and the last one
                        ' in output order is kept. For example, with recorded Id 7, versions 5, 8
                        ' and 9 in that order leave version 9.
                        If Val(item_cp.Members.Item("Id").Value) > Val(PackageVersionid) Then
                            UpDateAvail = "True"
                            NewID = item_cp.Members.Item("PackageGuid").Value.ToString
                            NewVersionID = item_cp.Members.Item("VersionGuid").Value.ToString
                        End If
                    Next
                End If
            Next

            ' Tree nodes are keyed "PackageGuid_VersionGuid". When the recorded version was never
            ' matched, the VersionGuid is empty and the key ends in "_". A key that is not found
            ' makes Find return an empty array, and indexing it throws into the catch below,
            ' leaving treeNode as Nothing.
            Try
                'Find item based on key.
                treeNode = TreeView_AppV.Nodes.Find(AppVPackageID & "_" & AppVPackageVersionID, True)(0)
                TreeView_AppV.SelectedNode = treeNode
                treeNode.Expand()
                TreeView_AppV.Select()
                Button_SyncPack.Visible = True
            Catch ex As Exception
                MsgBox("Unable to locate App-V package. This may be because the package has been deleted or you are running in Evaluation mode and can only enumerate five App-V packages.", vbOKOnly + vbInformation)

            End Try
            If UpDateAvail = "True" Then
                ' Accepting the update selects the newer version's node and turns the sync button
                ' red, and the sync button then rewrites the application from the selected
                ' package.
                If MsgBox("An update is available for this application." & vbNewLine & vbNewLine &
                "Would you like to update the application?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    treeNode = TreeView_AppV.Nodes.Find(NewID & "_" & NewVersionID, True)(0)
                    TreeView_AppV.SelectedNode = treeNode : TreeView_AppV.Select()
                    Button_SyncPack.ForeColor = Color.Red
                    Button_SyncPack.Visible = True
                End If
                ' Nothing when the current package was not found and the update is cancelled.
                If treeNode IsNot Nothing Then treeNode.Expand()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Points the XenApp application at the App-V package version now selected. The text after the
    ''' last "_" in its Description is replaced with the selected package Id. Then every account on
    ''' the application is removed, and the entitlement groups of that version are added. Removals
    ''' run before the additions, so a group present both before and after ends up assigned.
    ''' </summary>
    Private Sub Button_SyncPack_Click(sender As Object, e As EventArgs) Handles Button_SyncPack.Click
        LogFile()


        ' Keeps the Description up to and including its last "_" and appends the selected package
        ' Id, so "Office:abc_7" with Id 9 gives "Office:abc_9". With no "_" the kept part is empty
        ' and the Description becomes just the Id.
        Dim Str_NEWDesc As String = Mid(Label_CTXDESC.Text, 1, InStrRev(Label_CTXDESC.Text, "_"))
        Str_NEWDesc = Str_NEWDesc & Label_APPVPAckageID.Text.ToString

        Dim Str_APPCTXID As String = Label_CTXAPPID.Text.ToString
        Dim Str_NEWBrName As String = Label_CTXBrName.Text.ToString

        'updaated APPV info
        Dim Str_APPVPKGUID As String = Label_APPVPAckageGUID.Text.ToString
        Dim Str_APPVVERGUID As String = Label_APPVVersionGUID.Text.ToString


        Logit("Synchronising Package GUID" & Label_APPVPAckageGUID.Text.ToString)
        ' The browser name and the new Description are passed quoted and escaped in one
        ' Set-XAApplication command.
        PowerShellHost.AddScript("Set-XAApplication" &
                     " -Browsername " & """" & psescape(Str_NEWBrName) & """" &
                     " -Description " & """" & psescape(Str_NEWDesc) & """")
        Dim result As Collections.ObjectModel.Collection(Of PSObject)
        result = PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()

        ' The report pipeline yields the AccountDisplayName of each account now on the
        ' application, as plain values read with ToString below.
        PowerShellHost.AddScript("get-xaapplicationreport -browsername """ & psescape(Str_NEWBrName) & """ | ForEach-Object accounts | foreach-object AccountDisplayName")
        result = PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()
        If result.Count > 0 Then
            For Each item In result : Logit("Removing " & """" & item.ToString & """")
                PowerShellHost.AddScript("Remove-XAApplicationAccount -browsername """ & psescape(Str_NEWBrName) & """ -Accounts " & """" & psescape(item.ToString) & """")
            Next : PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()
        End If

        ' Each entitlement of the selected version carries a GroupName, which is added as a XenApp
        ' account. With no entitlements the application is left with no accounts.
        AppV_ps.AddScript("Get-AppVserverpackage -PackageId """ & psescape(Str_APPVPKGUID) & """ -VersionID """ & psescape(Str_APPVVERGUID) & """ | ForEach-Object entitlements")
        result = AppV_ps.Invoke() : AppV_ps.Commands.Clear()
        If result.Count > 0 Then
            For Each item In result
                Logit("Adding " & """" & item.Members.Item("GroupName").Value.ToString & """")
                PowerShellHost.AddScript("Add-XAApplicationAccount -browsername """ & psescape(Str_NEWBrName) & """ -Accounts " & """" & psescape(item.Members.Item("GroupName").Value.ToString) & """")
            Next
            PowerShellHost.Invoke() : PowerShellHost.Commands.Clear()
        End If


        buildCXtree()
        ' The farm tree is rebuilt first so the node keyed by Label_CTXAPPID exists when it is
        ' searched. Indexing (0) throws if that node is absent.
        Dim treeNode As TreeNode = TreeView_XA6Farm.Nodes.Find(Str_APPCTXID, True)(0)
        TreeView_XA6Farm.SelectedNode = treeNode
        TreeView_XA6Farm.Select()

    End Sub

    ''' <summary>
    ''' Hides the application panel and reconnects to the XenApp farm through MakeXAConn under a
    ''' wait cursor. success becomes "True" unless reading the selected node throws, and this
    ''' handler does not read it again.
    ''' </summary>
    Private Sub Button_RefreshXenApp_Click(sender As Object, e As EventArgs) Handles Button_RefreshXenApp.Click
        success = "False"
        Try : Dim t_node = TreeView_XA6Farm.SelectedNode : success = "True" : Catch ex As Exception : End Try

        Panel_CITRIXAPP.Visible = False

        Cursor = Cursors.WaitCursor

        MakeXAConn()


        Cursor = Cursors.Default


    End Sub


End Class
