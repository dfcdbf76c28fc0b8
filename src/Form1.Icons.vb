' Finds which icon file an App-V package manifest gives a program, turns App-V folder tokens into
' real local folders, opens the package in an external browser, and releases the form's
' components. GetMyIcon reads AppxManifest.xml from tempwdir, so that file must already be there
' when it is called. It looks in Shortcut entries first and then in Class entries, and returns
' only a bare icon file name. The click handler keeps its button disabled until the browser
' process shows a window or exits.
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the icon's file name, the target's own file name when no ".ico" name can be cut out,
    ''' or "Notfound" when no Shortcut or Class entry names the target.
    ''' </summary>
    Function GetMyIcon(ByVal mytarget As String) As String
        Dim diconpath As String = ""
        Dim xdoc As New XmlDocument
        xdoc.Load(tempwdir & "\" & "AppxManifest.xml")

        ' The tag names include the "appv:" prefix, so they must match the prefix used in the
        ' manifest.
        Dim Shortcuts As XmlNodeList = xdoc.GetElementsByTagName("appv:Shortcut")
        For Each ShortCutNode As XmlNode In Shortcuts
            For Each childnode As XmlNode In ShortCutNode
                Select Case childnode.Name
                    Case "appv:Target"
                        ' The "getme" marker means only an Icon that comes after the matching
                        ' Target in the same Shortcut is taken. An Icon placed before the Target
                        ' is never read.
                        If mytarget = childnode.InnerText Then
                            diconpath = "getme"
                        End If
                    Case "appv:Icon"
                        If diconpath = "getme" Then
                            diconpath = childnode.InnerText
                            ' Keeps only the part after the last backslash. For example,
                            ' "[{AppData}]\Tool\app.ico" becomes "app.ico".
                            diconpath = Mid(diconpath, InStrRev(diconpath, "\") + 1)
                            ' InStr is 1-based, so keeping icpos + 3 characters ends the name
                            ' right after ".ico". For example, "app.ico,0" gives icpos 4 and keeps
                            ' 7 characters, which is "app.ico".
                            Dim icpos As Integer = InStr(diconpath, ".ico")
                            If Not diconpath.EndsWith("ico") Then
                                diconpath = Mid(diconpath, 1, icpos + 3)

                            End If
                            If Not diconpath.EndsWith("ico") Then diconpath = Mid(mytarget, InStrRev(mytarget, "\") + 1)

                            Return diconpath
                        End If
                End Select
            Next
            ' A matched Shortcut with no Icon after its Target leaves the marker; it is dropped so
            ' that no later Shortcut or class is read as this target's icon.
            diconpath = ""
        Next

        Dim iClass As XmlNodeList = xdoc.GetElementsByTagName("appv:Class")
        For Each inClass As XmlNode In iClass
            For Each innode As XmlNode In inClass
                Select Case innode.Name
                    Case "appv:LocalServer"
                        ' Only the first child's text of LocalServer is compared with the target.
                        ' The match is exact and case-sensitive.
                        If innode.FirstChild.InnerText = mytarget Then
                            Dim schildrens As XmlNodeList = inClass.ChildNodes
                            ' Scans every child of the matched class. If there are several
                            ' DefaultIcon entries, the last one wins.
                            For Each dchild As XmlNode In schildrens
                                If dchild.Name = "appv:DefaultIcon" Then
                                    diconpath = dchild.InnerText
                                End If
                            Next
                        End If


                End Select
            Next
            ' diconpath is empty when the class loop starts, so only a class that supplied a
            ' DefaultIcon gets here. The first such class is returned.
            If diconpath.Length > 0 Then
                diconpath = Mid(diconpath, InStrRev(diconpath, "\") + 1)
                Dim icpos As Integer = InStr(diconpath, ".ico")
                If Not diconpath.EndsWith("ico") Then
                    diconpath = Mid(diconpath, 1, icpos + 3)

                End If
                ' As for a Shortcut, with no ".ico" name left the target's own file name is used.
                If Not diconpath.EndsWith("ico") Then diconpath = Mid(mytarget, InStrRev(mytarget, "\") + 1)
                Return diconpath

            End If

        Next
        Return "Notfound"

    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object holding the string. Tokens are swapped one
    ''' after another using case-sensitive Replace. Any token not listed here stays in the text
    ''' unchanged.
    ''' </summary>
    Function getlocalpath(ByVal com As String)
        com = Replace(com, "[{ProgramFilesX86}]", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86))
        com = Replace(com, "[{AppData}]", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        com = Replace(com, "[{Common AppData}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        com = Replace(com, "[{Common Desktop}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory))
        com = Replace(com, "[{Common Documents}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments))
        com = Replace(com, "[{CommonMusic}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonMusic))
        com = Replace(com, "[{CommonPictures}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonPictures))
        com = Replace(com, "[{CommonVideo}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonVideos))
        ' No special-folder value is used for Downloads. The path is built as the user profile
        ' folder plus "Downloads".
        com = Replace(com, "[{Downloads}]", IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads"))
        com = Replace(com, "[{Local AppData}]", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        com = Replace(com, "[{My Music}]", Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        com = Replace(com, "[{My Pictures}]", Environment.GetFolderPath(Environment.SpecialFolder.MyPictures))
        com = Replace(com, "[{My Video}]", Environment.GetFolderPath(Environment.SpecialFolder.MyVideos))
        com = Replace(com, "[{Personal}]", Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        com = Replace(com, "[{Profile}]", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
        com = Replace(com, "[{ProgramFiles}]", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))
        com = Replace(com, "[{ProgramFilesCommon}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles))
        ' The X64 tokens map to the same folders as the tokens without a suffix.
        com = Replace(com, "[{ProgramFilesCommonX64}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles))
        com = Replace(com, "[{ProgramFilesCommonX86}]", Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFilesX86))
        com = Replace(com, "[{ProgramFilesX64}]", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))
        com = Replace(com, "[{ProgramFilesX86}]", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86))
        com = Replace(com, "[{ResourceDir}]", Environment.GetFolderPath(Environment.SpecialFolder.Resources))
        com = Replace(com, "[{System}]", Environment.GetFolderPath(Environment.SpecialFolder.System))
        com = Replace(com, "[{SystemX86}]", Environment.GetFolderPath(Environment.SpecialFolder.SystemX86))
        com = Replace(com, "[{Windows}]", Environment.GetFolderPath(Environment.SpecialFolder.Windows))

        Return com

    End Function


    Private Sub Button_AppVPackView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_AppVPackView.Click
        ' Disabling the button stops a second browser from starting while this handler waits.
        Button_AppVPackView.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim startInfo As New ProcessStartInfo("AppV5Browser.exe")
        ' The package location shown in the label is passed to the browser as its command line.
        startInfo.Arguments = Label_APPVPackageURL.Text
        startInfo.UseShellExecute = False
        Dim myprocess As Process = Nothing
        Try
            ' A failed start is told. myprocess stays Nothing, so the wait is skipped and the
            ' button is still re-enabled.
            myprocess = Process.Start(startInfo)
        Catch ex As Exception
            MsgBox("Unable to start AppV5Browser.exe. " & ex.Message, vbOKOnly + vbExclamation)
        End Try
        If myprocess IsNot Nothing Then
            ' Busy-waits on the UI thread. Refresh is needed because MainWindowTitle is cached and
            ' would otherwise never change. The loop ends when a titled window appears or the
            ' process exits.
            While Not myprocess.HasExited AndAlso myprocess.MainWindowTitle.Length <= 0
                myprocess.Refresh()
            End While
            ' Dispose only frees the Process object's resources. The browser keeps running.
            myprocess.Dispose()
        End If
        Button_AppVPackView.Enabled = True
        Me.Cursor = Cursors.Default


    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only when disposing is true. The base class Dispose still
            ' runs in Finally even if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
