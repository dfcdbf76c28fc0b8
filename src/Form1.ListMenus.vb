Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click handler for the server folder list. The three handlers below repeat the same
    ''' steps, so a change to one should be made to all four.
    ''' </summary>
    Private Sub ListView_SRVFolder_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_SRVFolder.MouseUp

        ' Only check for right click
        If (e.Button = Windows.Forms.MouseButtons.Right) Then


            ' Store the mouse location 
            Dim mouseLoc As New Point(e.X, e.Y)

            ' Determine if there is an item at the mouse location 
            Dim item As ListViewItem = ListView_SRVFolder.GetItemAt(e.X, e.Y)
            ' Over empty space GetItemAt returns Nothing. No menu appears, and searchnode keeps
            ' the value from the previous right-click.
            If (item IsNot Nothing) Then
                ' Selecting the item keeps the highlighted row in step with the one the menu acts
                ' on. With MultiSelect on, rows selected earlier stay selected.
                item.Selected = True
                ' e.X and e.Y are relative to the list, which is what Show expects with a control
                ' argument. Passing the list also makes it the menu's SourceControl.
                ContextMenu_MainWindow.Show(ListView_SRVFolder, mouseLoc)
                ' Show returns as soon as the menu opens, so searchnode is set before any menu
                ' item can be clicked. It holds the item's Name key, not its displayed Text. The
                ' same variable is shared by all four folder lists, so the last right-click wins.
                searchnode = item.Name.ToString
            End If


        End If


    End Sub
    ''' <summary>
    ''' Same right-click steps as ListView_SRVFolder_MouseUp, for the worker group folder list.
    ''' </summary>
    Private Sub ListView_WGFolder_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_WGFolder.MouseUp

        ' Only check for right click
        If (e.Button = Windows.Forms.MouseButtons.Right) Then

            ' Store the mouse location 
            Dim mouseLoc As New Point(e.X, e.Y)

            ' Determine if there is an item at the mouse location 
            Dim item As ListViewItem = ListView_WGFolder.GetItemAt(e.X, e.Y)
            If (item IsNot Nothing) Then
                item.Selected = True
                ContextMenu_MainWindow.Show(ListView_WGFolder, mouseLoc)
                searchnode = item.Name.ToString
            End If


        End If


    End Sub
    ''' <summary>
    ''' Same right-click steps as ListView_SRVFolder_MouseUp, for the application folder list.
    ''' </summary>
    Private Sub ListView_Appfolder_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_Appfolder.MouseUp

        ' Only check for right click
        If (e.Button = Windows.Forms.MouseButtons.Right) Then

            ' Store the mouse location 
            Dim mouseLoc As New Point(e.X, e.Y)

            ' Determine if there is an item at the mouse location 
            Dim item As ListViewItem = ListView_Appfolder.GetItemAt(e.X, e.Y)
            If (item IsNot Nothing) Then
                item.Selected = True
                ContextMenu_MainWindow.Show(ListView_Appfolder, mouseLoc)
                searchnode = item.Name.ToString
            End If


        End If


    End Sub
    ''' <summary>
    ''' Same right-click steps as ListView_SRVFolder_MouseUp, for ListView_AppVCTXApps.
    ''' </summary>
    Private Sub ListView_AppVCTXApps_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_AppVCTXApps.MouseUp

        ' Only check for right click
        If (e.Button = Windows.Forms.MouseButtons.Right) Then

            ' Store the mouse location 
            Dim mouseLoc As New Point(e.X, e.Y)

            ' Determine if there is an item at the mouse location 
            Dim item As ListViewItem = ListView_AppVCTXApps.GetItemAt(e.X, e.Y)
            If (item IsNot Nothing) Then
                item.Selected = True
                ContextMenu_MainWindow.Show(ListView_AppVCTXApps, mouseLoc)
                searchnode = item.Name.ToString
            End If


        End If
  
    End Sub


 
End Class
