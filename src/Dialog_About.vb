''' <summary>
''' Closes the about dialog, or on activation prompts for a license serial, hands it to
''' Form1.lic_check, and when Form1.str_Activated then reads "True" stores the serial in the current
''' user's registry settings and calls Form1.buildappvtree.
''' </summary>
Public Class Dialog_About
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button_ProdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ProdActivate.Click
        ' The dialog is closed before the prompt, so the serial entry and message boxes appear
        ' after it has gone while this handler keeps running.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
        ' InputBox returns an empty string when cancelled, and that value still goes to lic_check.
        Dim licensetext As String = InputBox("Enter License serial number.", "License Details", "xxxxxxxx-xxxxxxxx")

        Form1.lic_check(licensetext)
        ' Only the exact string "True" counts as activated; any other value skips saving the
        ' serial and rebuilding the tree.
        If Form1.str_Activated = "True" Then
            MsgBox("Product successfully activated.", MsgBoxStyle.Information, "Activation Successful")
            ' Registry failures are swallowed, so the tree rebuild below still runs even if the
            ' serial was not stored.
            Try
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\Quavavex\XenAppVSync\Settings")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Quavavex\XenAppVSync\Settings", "License", licensetext)
            Catch
                'do nothing
            End Try

            Form1.buildappvtree()
        End If

   
    End Sub

End Class
