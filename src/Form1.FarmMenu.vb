Option Strict Off
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces

Imports XDIconXt
Imports System.Drawing.Drawing2D
Imports System.Xml.XPath


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Dispose is wrapped in its own Try so a failure, including a Nothing runspace, never
    ''' stops the form from closing.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs)
        Try
            xarunspace.Dispose()
        Catch ex As Exception

        End Try
        Try
            avRunspace.Dispose()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TreeView_XA6Farm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView_XA6Farm.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Point where the mouse is clicked.
            Dim p = New Point(e.X, e.Y)

            ' Go to the node that the user clicked.
            Dim node = Me.TreeView_XA6Farm.GetNodeAt(p)

            ' GetNodeAt returns Nothing when the click lands on empty space, so no node is
            ' selected and no menu opens.
            If node IsNot Nothing Then
                ' Select the node in case the user decides to click on a menu item 
                ' such as collapse/expand all.
                Me.TreeView_XA6Farm.SelectedNode = node

                ' Reset on every right-click so the item does not stay visible from an earlier
                ' application node; only the "Application" case turns it back on.
                FindAppVPackageToolStripMenuItem.Visible = False

                'Show different menus for different types of nodes
                Select Case node.Tag
                    Case "Application"

                        ' p is in the tree view's client coordinates, which is what Show expects
                        ' when given the tree view as the anchor control.
                        ContextMenuStrip_XA6FARMApp.Show(Me.TreeView_XA6Farm, p)

                        ' LCase makes the prefix check case-insensitive, so the item appears for
                        ' any casing of the command line's launcher name.
                        If LCase(Me.Label_CTXCOmm.Text).StartsWith("xdappvlauncher") Then FindAppVPackageToolStripMenuItem.Visible = True
                    Case "AppFolder"
                        ContextMenuStrip_XA6FARMRoot.Show(Me.TreeView_XA6Farm, p)

                End Select

            End If


        End If
    End Sub


End Class
