''' <summary>
''' Dialog that closes with OK only when at least one item is checked in either the server or the
''' group list view, and otherwise shows a message and stays open; Cancel always closes it with
''' Cancel.
''' </summary>
Public Class Dialog_AddRem

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim NodeCount As Integer = 0
        For Each li As ListViewItem In ListBox_DselCTXSERVERS.Items()
            If li.Checked = True Then
                NodeCount += 1
            End If
        Next

        For Each li As ListViewItem In ListBox_DselCTXWGroups.Items()
            If li.Checked = True Then
                NodeCount += 1
            End If
        Next

        ' Checked items from both lists are counted together, so a single checked server or group
        ' is enough. With none checked, the handler exits before DialogResult is set, so the form
        ' stays open.
        If NodeCount = 0 Then
            MsgBox("You must select a Delivery Group or a Server", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog_AddRem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
