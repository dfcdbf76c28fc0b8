Namespace Global.XDIconXt

    ''' <summary>
    ''' Pulls one file out of an App-V package file, through Form1's own getAppVFile and xtractfile:
    ''' a UNC path is read in place, any other URL is downloaded to appvtemp.zip, and the first entry
    ''' with that file name is written flat into Form1's working folder, tempwdir, which is the
    ''' destination that every caller passes.
    ''' </summary>
    Public Class XDIconXT
        Public Function xtractfile(packageurl As String, filename As String, destfolder As String) As String
            Dim success As String = Global.XenAppVSync65.My.MyProject.Forms.Form1.getAppVFile(packageurl)
            If success = "True" Then Global.XenAppVSync65.My.MyProject.Forms.Form1.xtractfile(filename, packageurl)
            Return success
        End Function
    End Class

End Namespace
