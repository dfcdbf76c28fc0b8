' Builds formatted reports of published applications and App-V packages in the rich text box of
' Dialog_Report. It also checks a product code and switches a published application between
' enabled and disabled. Each report button disposes the report dialog and calls a writer. The
' writer queries PowerShell through the shared PowerShellHost and AppV_ps sessions, calls
' Commands.Clear after each Invoke, and sends every line through writeTB, which appends and styles
' it. lic_check sets the shared str_Activated field to "True" only when a code passes every test,
' and writeAppVReport reads that field to cut the package inventory down to five entries. Images
' reach the report by replacing the clipboard content and pasting.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.ComponentModel
Imports System.Management.Automation
Imports System.Collections.ObjectModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.IO.Compression

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

    ''' <summary>
    ''' Takes a product code, falling back to the registry when it is empty, and runs it through a
    ''' chain of format and arithmetic tests. Every failing test shows a message and exits with
    ''' str_Activated untouched. Only a code that passes every test sets str_Activated and switches
    ''' the About dialog to its activated look. The function returns no value.
    ''' </summary>
    Public Function lic_check(str_lic As String)

        ' An empty argument falls back to the machine-wide License value. If that value is absent,
        ' GetValue returns Nothing, the ToString call throws, and the empty Catch leaves str_lic
        ' unchanged.
        If str_lic.ToString.Length = 0 Then
            Try
                str_lic = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Quavavex\XenAppVSync\Settings", "License", Nothing).ToString
            Catch ex As Exception

            End Try
        End If

        ' The per-user value is read when the code is still empty or equals the placeholder
        ' pattern, so a per-user code takes the place of a machine-wide placeholder.
        If str_lic.ToString.Length = 0 Or LCase(str_lic.ToString) = "xxxxxxxx-xxxxxxxx" Then
            Try
                str_lic = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Quavavex\XenAppVSync\Settings", "License", Nothing).ToString
            Catch ex As Exception

            End Try
        End If

        ' In Visual Basic, comparing a String with "= Nothing" is also true for an empty string,
        ' so a code found nowhere ends here as the five-package evaluation.
        If LCase(str_lic.ToString) = "xxxxxxxx-xxxxxxxx" Or str_lic = Nothing Then
            MsgBox("XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information, "XenAppVSync License")
            Exit Function
        End If

        If str_lic.ToString = "00000000-00000000" Then
            MsgBox("XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to one App-V package.", MsgBoxStyle.Information, "XenAppVSync License")
            Exit Function
        End If


        ' InStr is 1-based and finds the first dash, so the accepted shape is eight characters, a
        ' dash, then eight characters.
        If str_lic.ToString.Length <> 17 Or InStr(str_lic, "-") <> 9 Then
            MsgBox("Incorrect product code format." & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information, "XenAppVSync License")
            Exit Function
        End If

        If str_lic.ToString.Length = 17 And InStr(str_lic, "-") = 9 Then

            Dim serial1() As String = Nothing : Dim serial_num1 As String
            Dim serial_num2 As String
            ' Split may return more than two parts, but only the first two are used.
            serial1 = Split(str_lic, "-") : serial_num1 = serial1(0).ToString
            serial_num2 = serial1(1).ToString

            ' The first half must contain an "r" and the second a "q", matched without regard to
            ' case.
            If InStr(LCase(serial_num1), "r") = 0 Or InStr(LCase(serial_num2), "q") = 0 Then
                MsgBox("Incorrect product code format." & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information, "XenAppVSync License")
                Exit Function
            End If

            ' Every non-digit is removed, so for example a half of "r1a2b3c4" becomes "1234"
            ' before the numeric tests.
            serial_num1 = System.Text.RegularExpressions.Regex.Replace(serial_num1, "[^0-9]", "")
            serial_num2 = System.Text.RegularExpressions.Regex.Replace(serial_num2, "[^0-9]", "")
            Dim NumSerial1 As Decimal
            Dim NumSerial2 As Decimal
            Dim temp_decimal As Decimal

            ' If either half has no digits left, TryParse fails and control falls to the Exit
            ' Function below, with no message and no activation.
            If Decimal.TryParse(serial_num1, NumSerial1) And Decimal.TryParse(serial_num2, NumSerial2) Then

                Dim temp_exit_sub_ser1 As String = "False"
                Dim temp_exit_sub_ser2 As String = "False"

                ' The digit strings are compared with numbers through late-bound numeric
                ' conversion, so each half's digits must reach its minimum value.
                If serial_num1 < 14364 Or serial_num2 < 147987 Then
                    MsgBox("Invalid License serial number:" & str_lic & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information)
                    Exit Function
                End If

                ' The "/" operator returns a Double, and its text contains "." only when the
                ' division leaves a fraction. For example, digits 15000 give 277.77… and are
                ' rejected. The first half's digits must therefore be a whole multiple of 54, and
                ' the check below applies the same test to the second half with 729.
                temp_decimal = Decimal.Parse(serial_num1 / 54)
                If InStr(temp_decimal.ToString, ".") > 0 Then
                    MsgBox("Invalid License serial number:" & str_lic & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information)
                    Exit Function
                End If
                temp_exit_sub_ser1 = "True"

                temp_decimal = Decimal.Parse(serial_num2 / 729)
                If InStr(temp_decimal.ToString, ".") > 0 Then
                    MsgBox("Invalid License serial number:" & str_lic & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information)
                    Exit Function
                End If
                temp_exit_sub_ser2 = "True"

                ' This is reached only after both divisibility tests pass. writeAppVReport reads
                ' str_Activated to decide whether to cut the inventory list.
                If temp_exit_sub_ser1 = "True" And temp_exit_sub_ser2 = "True" Then
                    str_Activated = "True"
                    Dialog_About.Button_ProdActivate.Visible = False
                    Dialog_About.Label_Activated.Visible = True
                End If

            End If
            ' This is also the exit taken, silently, when either TryParse call fails.
            Exit Function
        Else
            MsgBox("Invalid License serial number:" & str_lic & vbNewLine & vbNewLine & "XenAppVSync is running in Evaluation Mode." & vbNewLine & vbNewLine & "Restricted to five App-V packages.", MsgBoxStyle.Information)
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Disposing the default instance makes the next reference to Dialog_Report create a fresh
    ''' form, so each report starts from an empty text box. The cursor is reset even when the farm
    ''' label reads "Disconnected".
    ''' </summary>
    Private Sub Button_CTXReport_Click(sender As Object, e As EventArgs) Handles Button_CTXReport.Click
        If Label_CTXFarm.Text.ToString <> "Disconnected" Then
            Try
                Dialog_Report.Dispose()
            Catch ex As Exception
            End Try
            Cursor = Cursors.WaitCursor
            writeCTXreport()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Chooses the application query from the radio buttons and writes a header. It then writes one
    ''' block per application: an optional icon, the listed properties, App-V package names when the
    ''' description encodes them, and the users, servers and worker groups, each from its own report
    ''' query.
    ''' </summary>
    Public Sub writeCTXreport()

        Dim GetCommand As String : Dim Reporttitle As String

        ' With neither option checked, the method exits before touching the dialog, which stays
        ' unshown.
        If RadioButton_CTXRep1.Checked = True Then
            GetCommand = "Get-XAApplication | where{$_.applicationtype -eq 'serverinstalled' -or $_.applicationtype -eq 'serverdesktop'}"
            Reporttitle = "Citrix Application Report"
        ElseIf RadioButton_CTXRep2.Checked = True Then
            GetCommand = "Get-XAApplication -Browsername XAppV_*"
            Reporttitle = "Citrix Application Report (App-V Only)"
        Else
            Exit Sub
        End If

        Dialog_Report.Text = Reporttitle
        ' The About dialog's logo is put on the clipboard, replacing whatever it held, and pasted
        ' into the empty box, so it sits at the top.
        Clipboard.SetDataObject(Dialog_About.PictureBox2.Image)
        Dialog_Report.RichTextBox_Report.Paste()
        writeTB("H2", vbNewLine)
        writeTB("H1", Reporttitle & vbNewLine)
        writeTB("NT", "Date: " & Date.Today & vbNewLine)
        writeTB("NT", "Time: " & TimeOfDay & vbNewLine)
        writeTB("H2", vbNewLine)
        writeTB("H2", "Applications")

        ' Commands build up on the shared PowerShell object, so each Invoke is followed by
        ' Commands.Clear. Without it, the next AddScript would run the old command again, followed
        ' by the new one.
        PowerShellHost.AddScript(GetCommand)
        Dim PSOutput As Collections.ObjectModel.Collection(Of PSObject)
        PSOutput = PowerShellHost.Invoke()
        PowerShellHost.Commands.Clear()
        writeTB("NT", " - Total Applications: " & PSOutput.Count & vbNewLine & vbNewLine)

        For Each objItem In PSOutput
            Dim reportstr_display_name = objItem.Members("DisplayName").Value.ToString
            Dim reportstr_enabled = objItem.Members("Enabled").Value.ToString
            Dim reportstr_apptype = objItem.Members("ApplicationType").Value.ToString
            Dim reportstr_appid = objItem.Members("ApplicationID").Value.ToString
            Dim reportstr_browsername = objItem.Members("BrowserName").Value.ToString
            Dim reportstr_description = objItem.Members("Description").Value.ToString
            Dim reportstr_folderpath = objItem.Members("FolderPath").Value.ToString

            ' The application ID is joined into the script text. This first report query supplies
            ' only the icon.
            PowerShellHost.AddScript("Get-XAApplicationReport " & reportstr_appid)
            Dim PSOutput_AppInfo As Collections.ObjectModel.Collection(Of PSObject)
            PSOutput_AppInfo = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            Dim rawData As Byte() : Dim bmp_img As Bitmap

            Try
                ' Only the last returned object's IconData is kept. If the query returns nothing,
                ' rawData stays Nothing, reading its Length throws, and the Catch skips the icon
                ' and its leading tabs while the name and details are still written.
                For Each objItem_appinfo In PSOutput_AppInfo
                    rawData = objItem_appinfo.Members("IconData").Value
                Next
                Dim memstream As New MemoryStream(rawData, 0, rawData.Length)
                memstream.Write(rawData, 0, rawData.Length)
                ' The Write leaves the stream at its end, so it is rewound before the image is read.
                memstream.Position = 0
                Dim decoded As Image = Image.FromStream(memstream)

                ' Scaled to 32x32 so the icons line up in the report whatever size the server
                ' returns. The scaled copy stays, because the clipboard holds it for the paste.
                bmp_img = New Bitmap(decoded, 32, 32)
                decoded.Dispose() : memstream.Dispose()

                writeTB("H3", vbTab & vbTab & vbTab)
                ' The clipboard is replaced again for each icon, and the paste lands at the caret,
                ' which sits at the end after the earlier appends.
                Clipboard.SetDataObject(bmp_img)
                Dialog_Report.RichTextBox_Report.Paste()

            Catch
            End Try
            writeTB("H3", reportstr_display_name & vbNewLine)
            writeTB("NT", "Enabled:" & vbTab & vbTab & reportstr_enabled & vbNewLine)
            writeTB("NT", "Application ID:" & vbTab & vbTab & reportstr_appid & vbNewLine)
            writeTB("NT", "Application Type:" & vbTab & reportstr_apptype & vbNewLine)
            writeTB("NT", "Browser Name:" & vbTab & reportstr_browsername & vbNewLine)
            writeTB("NT", "Description:" & vbTab & vbTab & reportstr_description & vbNewLine)
            writeTB("NT", "Folder Path:" & vbTab & vbTab & reportstr_folderpath & vbNewLine)
            ' The App-V lookup runs only for browser names starting "XAppV_" whose description has
            ' a colon. For a description "x:1111_22", the package ID becomes "1111" and the app ID
            ' "22". If there is no "_" after the colon, both get the whole text after the colon.
            If InStr(reportstr_description, ":") > 0 And reportstr_browsername.StartsWith("XAppV_") Then
                'Microsoft App-V Information 
                Dim AppV_GUID As String = ""
                Dim AppV_AppID As String = ""

                AppV_GUID = Split(reportstr_description, ":")(1).ToString
                AppV_GUID = Split(AppV_GUID, "_")(0).ToString
                AppV_AppID = Split(reportstr_description, ":")(1).ToString
                AppV_AppID = Mid(AppV_AppID, InStr(AppV_AppID, "_") + 1)

                ' AddCommand with AddParameter passes the package ID as a parameter value rather
                ' than joining it into script text.
                AppV_ps.AddCommand("Get-AppVServerPackage").AddParameter("PackageId", AppV_GUID)
                Dim AppV_PSOutput_PackageInfo As Collections.ObjectModel.Collection(Of PSObject)
                AppV_PSOutput_PackageInfo = AppV_ps.Invoke()
                AppV_ps.Commands.Clear()

                For Each AppV_objItem_packageinfo In AppV_PSOutput_PackageInfo

                    Dim str_Versions = AppV_objItem_packageinfo.Members("ID").Value.ToString
                    ' Only packages whose ID equals the text after "_" print a name. With no
                    ' match, the block gets no App-V line.
                    If str_Versions.Equals(AppV_AppID) Then
                        Dim appvnameinfo = AppV_objItem_packageinfo.Members("Name").Value.ToString
                        writeTB("NT", "App-V Package:" & vbTab & appvnameinfo & vbNewLine)
                    End If

                Next

            End If
            'End Microsoft App-V Information 
            If reportstr_apptype = "ServerInstalled" Then
                ' Only "ServerInstalled" applications are read for a command line and working
                ' directory, matched by exact case.
                Dim reportstr_cmdline = objItem.Members("CommandLineExecutable").Value.ToString
                Dim reportstr_workdir = objItem.Members("WorkingDirectory").Value.ToString
                writeTB("NT", "Command Line:" & vbTab & reportstr_cmdline & vbNewLine)
                writeTB("NT", "Working Directory:" & vbTab & reportstr_workdir & vbNewLine)
            End If

            Dim reportstr_clientfolder = objItem.Members("ClientFolder").Value.ToString
            Dim reportstr_desktopshortcut = objItem.Members("AddToClientDesktop").Value.ToString
            Dim reportstr_startmenushortcut = objItem.Members("AddToClientStartMenu").Value.ToString
            Dim reportstr_startmenufolder = objItem.Members("StartMenuFolder").Value.ToString
            Dim reportstr_audiotype = objItem.Members("AudioType").Value.ToString
            Dim reportstr_audioreq = objItem.Members("AudioRequired").Value.ToString
            Dim reportstr_sslconn = objItem.Members("SslConnectionEnabled").Value.ToString
            Dim reportstr_encryplvl = objItem.Members("EncryptionLevel").Value.ToString
            Dim reportstr_encryprec = objItem.Members("EncryptionRequired").Value.ToString
            Dim reportstr_waitprintcr = objItem.Members("WaitOnPrinterCreation").Value.ToString

            writeTB("NT", "Client Folder:" & vbTab & vbTab & reportstr_clientfolder & vbNewLine)
            writeTB("NT", "Desktop Shortcut:" & vbTab & reportstr_desktopshortcut & vbNewLine)
            writeTB("NT", "Startmenu Shortcut:" & vbTab & reportstr_startmenushortcut & vbNewLine)
            writeTB("NT", "Start Menu Folder: " & vbTab & reportstr_startmenufolder & vbNewLine)
            writeTB("NT", "Audio Quality:" & vbTab & vbTab & reportstr_audiotype & vbNewLine)
            writeTB("NT", "Encryption Level:" & vbTab & reportstr_encryplvl & vbNewLine)
            writeTB("NT", "Encryption Required:" & vbTab & reportstr_encryprec & vbNewLine)
            writeTB("NT", "Wait for printers:" & vbTab & reportstr_waitprintcr & vbNewLine)


            ' Three more report queries per application follow, each projecting one property list.
            ' Every entry is followed by ", ", including the last.
            PowerShellHost.AddScript("Get-XAApplicationReport " & reportstr_appid & " | ForEach-Object Accounts | ForEach-Object AccountDisplayName")
            PSOutput_AppInfo = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            writeTB("NT", "Users:" & vbTab & vbTab & vbTab)
            For Each objItem_appinfo In PSOutput_AppInfo
                Dim AccountName = objItem_appinfo.ToString
                writeTB("NT", AccountName & ", ")
            Next
            writeTB("NT", vbNewLine)

            PowerShellHost.AddScript("Get-XAApplicationReport " & reportstr_appid & " | ForEach-Object ServerNames")
            PSOutput_AppInfo = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            writeTB("NT", "Servers:" & vbTab & vbTab)
            For Each objItem_appinfo In PSOutput_AppInfo
                Dim ServerName = objItem_appinfo.ToString
                writeTB("NT", ServerName & ", ")
            Next
            writeTB("NT", vbNewLine)

            PowerShellHost.AddScript("Get-XAApplicationReport " & reportstr_appid & " | ForEach-Object WorkerGroupNames")
            PSOutput_AppInfo = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            writeTB("NT", "WorkerGroup: " & vbTab & vbTab)
            For Each objItem_appinfo In PSOutput_AppInfo
                Dim WorkerGroup = objItem_appinfo.ToString
                writeTB("NT", WorkerGroup & ", ")
            Next
            writeTB("NT", vbNewLine)
            writeTB("NT", vbNewLine)
        Next
        Dialog_Report.Show()
        Dialog_Report.RichTextBox_Report.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Appends text and styles only the appended range, so earlier text keeps its font. The callers
    ''' pass only the five codes mapped here, and a new Font is created on every call.
    ''' </summary>
    Public Sub writeTB(font As String, mytext As String)
        Dim reportFont As Font
        Select Case font
            Case Is = "H1"
                reportFont = New Font("Calibri", 18, FontStyle.Bold Or FontStyle.Underline)

            Case Is = "H2"
                reportFont = New Font("Calibri", 16, FontStyle.Bold)

            Case Is = "H3"
                reportFont = New Font("Calibri", 14, FontStyle.Bold)

            Case Is = "NT"
                reportFont = New Font("Calibri", 12, FontStyle.Regular)

            Case Is = "NTB"
                reportFont = New Font("Calibri", 12, FontStyle.Bold)
        End Select

        ' The text length before and after AppendText bounds the new text. For example, a box
        ' holding 10 characters that receives "Enabled:" and a newline, 9 characters in all, gets
        ' Select(10, 9).
        Dim start_0 As Int32 = Dialog_Report.RichTextBox_Report.Text.Length
        Dialog_Report.RichTextBox_Report.AppendText(mytext)
        Dim start_1 As Int32 = Dialog_Report.RichTextBox_Report.Text.Length

        Dialog_Report.RichTextBox_Report.Select(start_0, start_1 - start_0)
        Dialog_Report.RichTextBox_Report.SelectionFont = reportFont
        ' Setting the length to zero collapses the selection so no text is left highlighted.
        Dialog_Report.RichTextBox_Report.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Writes either the App-V package inventory or the published App-V applications report into
    ''' the same dialog, using the same header as writeCTXreport. The function returns no value.
    ''' </summary>
    Public Function writeAppVReport()
        Dim Reporttitle As String

        If RadioButton_AppVRep1.Checked = True Then
            Reporttitle = "Microsoft App-V Inventory"
        ElseIf RadioButton_AppVRep2.Checked = True Then
            Reporttitle = "Published App-V Applications Report"
        Else
            Exit Function
        End If

        Dialog_Report.Text = Reporttitle
        Clipboard.SetDataObject(Dialog_About.PictureBox2.Image)
        Dialog_Report.RichTextBox_Report.Paste()
        writeTB("H2", vbNewLine)
        writeTB("H1", Reporttitle & vbNewLine)
        writeTB("NT", "Date: " & Date.Today & vbNewLine)
        writeTB("NT", "Time: " & TimeOfDay & vbNewLine)
        If RadioButton_AppVRep1.Checked = True Then
            writeTB("H2", vbNewLine)
            writeTB("H2", "App-V Management Server " & Label_appvsrvr.Text.ToString & vbNewLine)
            writeTB("H2", vbNewLine)

            ' The inventory queries the App-V session (AppV_ps) rather than PowerShellHost.
            AppV_ps.AddScript("Get-AppVServerPackage")
            Dim AppV_PSOutput_Apps As Collections.ObjectModel.Collection(Of PSObject)
            AppV_PSOutput_Apps = AppV_ps.Invoke()
            AppV_ps.Commands.Clear()

            Dim temp_getappscnt = AppV_PSOutput_Apps.Count
            ' When not activated, entries are removed from the end until five remain. For example,
            ' with 8 packages the bound is 2, and r runs from 0 to 2, removing 3 entries.
            If str_Activated = "False" And temp_getappscnt > 5 Then
                Dim temp_max_apps_allowed As Integer = temp_getappscnt - 6
                For r = 0 To temp_max_apps_allowed ' for applications not showing on the list that are allowed
                    AppV_PSOutput_Apps.RemoveAt(AppV_PSOutput_Apps.Count - 1)
                Next
            End If

            ' The count is taken after the cut, so the heading matches the listed packages.
            Dim str_AppsCount = AppV_PSOutput_Apps.Count.ToString
            writeTB("H2", str_AppsCount & " Microsoft App-V Packages" & vbNewLine & vbNewLine)
            For Each AppV_objItem_packageinfo In AppV_PSOutput_Apps

                Dim str_PackageId = AppV_objItem_packageinfo.Members("Id").Value.ToString
                Dim str_PackageName = AppV_objItem_packageinfo.Members("Name").Value.ToString
                ' The description is assigned without ToString, so a Nothing value joins the
                ' "Description:" line as empty text.
                Dim str_PackageDescription As String = AppV_objItem_packageinfo.Members("Description").Value
                Dim str_PackageGUID = AppV_objItem_packageinfo.Members("PackageGuid").Value.ToString
                Dim str_VersionGUID = AppV_objItem_packageinfo.Members("VersionGuid").Value.ToString
                Dim str_Versions = AppV_objItem_packageinfo.Members("Version").Value.ToString
                Dim str_Enabled = AppV_objItem_packageinfo.Members("Enabled").Value.ToString
                Dim str_PackageUrl = AppV_objItem_packageinfo.Members("PackageUrl").Value.ToString
                Dim str_LastModified = AppV_objItem_packageinfo.Members("TimeChanged").Value.ToString

                writeTB("H3", str_PackageName & vbNewLine)
                writeTB("NT", "Enabled:" & vbTab & vbTab & str_Enabled & vbNewLine)
                writeTB("NT", "Package ID:" & vbTab & vbTab & str_PackageId & vbNewLine)
                writeTB("NT", "Description:" & vbTab & vbTab & str_PackageDescription & vbNewLine)
                writeTB("NT", "Package GUID:" & vbTab & str_PackageGUID & vbNewLine)
                writeTB("NT", "Version GUID:" & vbTab & vbTab & str_VersionGUID & vbNewLine)
                writeTB("NT", "Package URL:" & vbTab & vbTab & str_PackageUrl & vbNewLine)
                writeTB("NT", "Last Modified:" & vbTab & vbTab & str_LastModified & vbNewLine)

                ' The package and version GUIDs are joined into script text, and the query
                ' projects that version's Applications list.
                AppV_ps.AddScript("Get-AppVServerPackage -PackageID " & str_PackageGUID & " -VersionID " & str_VersionGUID & " | foreach-object Applications")


                Dim AppV_PSOutput_AppInfo As Collections.ObjectModel.Collection(Of PSObject)
                AppV_PSOutput_AppInfo = AppV_ps.Invoke()
                AppV_ps.Commands.Clear()


                writeTB("NTB", "Virtual Applications" & vbNewLine)
                ' A package with no applications still gets the "Virtual Applications" heading,
                ' with nothing under it.
                For Each AppV_objItem_app In AppV_PSOutput_AppInfo

                    Dim str_ApplicationID = AppV_objItem_app.Members("Id").Value.ToString
                    Dim str_ApplicationName = AppV_objItem_app.Members("Name").Value.ToString
                    Dim str_ApplicationTarget = AppV_objItem_app.Members("AppId").Value.ToString

                    writeTB("NT", vbTab & "Application ID:" & vbTab & vbTab & str_ApplicationID & vbNewLine)
                    writeTB("NT", vbTab & "Application Name:" & vbTab & str_ApplicationName & vbNewLine)
                    writeTB("NT", vbTab & "Target:" & vbTab & vbTab & vbTab & str_ApplicationTarget & vbNewLine)
                    writeTB("NT", vbNewLine)

                Next 'Application Info
                writeTB("NT", vbNewLine)

            Next 'App-V Packages
        End If

        If RadioButton_AppVRep2.Checked = True Then
            writeTB("H2", vbNewLine)
            writeTB("H2", "Published App-V Applications" & vbNewLine)
            writeTB("H2", vbNewLine)

            ' This is the same query as the App-V option of writeCTXreport.
            PowerShellHost.AddScript("Get-XAApplication -Browsername XAppV_*")
            Dim PSOutput As Collections.ObjectModel.Collection(Of PSObject)
            PSOutput = PowerShellHost.Invoke()
            PowerShellHost.Commands.Clear()

            For Each objItem In PSOutput

                Dim reportstr_display_name = objItem.Members("DisplayName").Value.ToString
                Dim reportstr_enabled = objItem.Members("Enabled").Value.ToString
                Dim reportstr_appid = objItem.Members("ApplicationID").Value.ToString
                Dim reportstr_description = objItem.Members("Description").Value.ToString
                Dim reportstr_browsername = objItem.Members("BrowserName").Value.ToString
                Dim reportstr_folderpath = objItem.Members("FolderPath").Value.ToString

                'Microsoft App-V Information 
                Dim AppV_GUID As String = ""
                Dim AppV_AppID As String = ""

                ' Uses the same "<anything>:<package id>_<app id>" split as writeCTXreport, and
                ' like it skips a description with no ":", which names no package.
                If InStr(reportstr_description, ":") > 0 Then
                    AppV_GUID = Split(reportstr_description, ":")(1).ToString
                    AppV_GUID = Split(AppV_GUID, "_")(0).ToString
                    AppV_AppID = Split(reportstr_description, ":")(1).ToString
                    AppV_AppID = Mid(AppV_AppID, InStr(AppV_AppID, "_") + 1)

                    AppV_ps.AddCommand("Get-AppVServerPackage").AddParameter("PackageId", AppV_GUID)

                    Dim AppV_PSOutput_PackageInfo As Collections.ObjectModel.Collection(Of PSObject)
                    AppV_PSOutput_PackageInfo = AppV_ps.Invoke()
                    AppV_ps.Commands.Clear()

                    For Each AppV_objItem_packageinfo In AppV_PSOutput_PackageInfo

                        Dim str_Versions = AppV_objItem_packageinfo.Members("ID").Value.ToString

                        If str_Versions.Equals(AppV_AppID) Then
                            Dim appvnameinfo = AppV_objItem_packageinfo.Members("Name").Value.ToString
                            ' Here the matched package name is written as an H3 heading above the
                            ' application's details.
                            writeTB("H3", "App-V Package:" & vbTab & appvnameinfo & vbNewLine)
                        End If

                    Next 'Package Versions
                End If

                writeTB("NT", "Citrix Application:" & vbTab & reportstr_display_name & vbNewLine)
                writeTB("NT", "Enabled:" & vbTab & vbTab & reportstr_enabled & vbNewLine)
                writeTB("NT", "Application ID:" & vbTab & vbTab & reportstr_appid & vbNewLine)
                writeTB("NT", "BrowserName:" & vbTab & vbTab & reportstr_browsername & vbNewLine)
                writeTB("NT", "Folder:" & vbTab & vbTab & vbTab & reportstr_folderpath & vbNewLine)
                writeTB("NT", vbNewLine)


            Next 'Citrix Pulished applications
        End If 'show published app-v apps

        ' The dialog is shown without blocking, and Select(0, 0) puts the caret at the start so
        ' the report opens scrolled to its top.
        Dialog_Report.Show()
        Dialog_Report.RichTextBox_Report.Select(0, 0)
    End Function

    ''' <summary>
    ''' Follows the same dispose-then-write pattern, except that the cursor is reset only inside the
    ''' connected branch.
    ''' </summary>
    Private Sub Button_AppVReport_Click(sender As Object, e As EventArgs) Handles Button_AppVReport.Click
        If Label_appvsrvr.Text <> "Disconnected" Then
            Try
                Dialog_Report.Dispose()
            Catch ex As Exception
            End Try
            Cursor = Cursors.WaitCursor
            writeAppVReport()
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Switches the application named in Label_CTXAPPID to the opposite of the state shown in
    ''' Label_CTXENABLED. Only the exact texts "True" and "False" choose a command, and on success
    ''' the new state is logged.
    ''' </summary>
    Public Function enabledisableCTXApp()
        Dim str_CTXAPPID As String = Label_CTXAPPID.Text.ToString
        Dim str_CTX_Enabled As String = Label_CTXENABLED.Text.ToString
        Dim str_CTX_NewEnabled As String = ""

        Select Case str_CTX_Enabled
            Case Is = "True"
                PowerShellHost.AddScript("Set-XAApplication " & str_CTXAPPID & " -Enabled 0")
                str_CTX_NewEnabled = "False"
                ' The button caption changes before Invoke runs, and goes back if Invoke throws;
                ' the label below changes only if Invoke does not throw.
                Button_CTXENDIS.Text = "Enable"
            Case Is = "False"
                PowerShellHost.AddScript("Set-XAApplication " & str_CTXAPPID & " -Enabled  1")
                str_CTX_NewEnabled = "True"
                Button_CTXENDIS.Text = "Disable"
        End Select
        Try
            PowerShellHost.Invoke()
            Label_CTXENABLED.Text = str_CTX_NewEnabled
            Logit("Application ID: " & str_CTXAPPID & " Enabled: " & str_CTX_NewEnabled)
        Catch ex As Exception
            ' The state did not change, so the caption goes back to what it offered before.
            If str_CTX_NewEnabled <> "" Then Button_CTXENDIS.Text = If(str_CTX_NewEnabled = "True", "Enable", "Disable")
        End Try

        ' Clearing after the Try removes the command whether or not Invoke threw, so it cannot run
        ' again with a later query.
        PowerShellHost.Commands.Clear()

    End Function

    Private Sub Button_CTXENDIS_Click(sender As Object, e As EventArgs) Handles Button_CTXENDIS.Click
        enabledisableCTXApp()
    End Sub


End Class
