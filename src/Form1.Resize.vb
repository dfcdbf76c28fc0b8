' Proportionally rescales the form's controls whenever its size changes, using the last recorded
' form size (CanvasWidth/CanvasHeight) as the baseline. One width ratio and one height ratio are
' computed per change and applied to the form's direct controls and then to the direct children of
' twelve named panels. The new size is then stored as the baseline, so each later change scales
' only relative to the size before it.
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Management.Automation
Imports System.Management.Automation.Host
Imports System.Management.Automation.Runspaces
Imports System.Xml.XPath


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects CanvasWidth and CanvasHeight to already hold a nonzero size that matches the current
    ''' control layout; a zero baseline makes the ratios infinite, and CInt then throws an
    ''' OverflowException.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nWidthFactor As Double
        Dim nHeightFactor As Double

        ' Skipping the minimized state leaves the stored baseline at the last normal size, so
        ' restoring the window is measured against that size.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Hides the form during the rescale so the many individual moves and resizes are not
            ' shown one by one.
            Me.Visible = False
            ' The ratio is the relative change, not the new scale: growing from a baseline of 800
            ' to 1000 gives (1000-800)/800 = 0.25, and shrinking to 600 gives -0.25.
            nWidthFactor = (Me.Width - CanvasWidth) / CanvasWidth
            nHeightFactor = (Me.Height - CanvasHeight) / CanvasHeight

            ' Only direct children are adjusted here; controls inside the listed panels are
            ' handled by the loops that follow.
            For Each ctrl As Control In Me.Controls
                With ctrl
                    ' Each size is increased by its own share of the change: with a ratio of 0.25,
                    ' a width of 200 becomes 200 + 50 = 250, and with -0.25 it becomes 150. CInt
                    ' rounds to the nearest integer, with ties to even.
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    ' Positions scale by the same ratio so spacing grows with the form: with a
                    ' ratio of 0.25, a Left of 100 becomes 125.
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            ' Panel children use the same ratios, so they keep their proportions inside a panel
            ' that was itself scaled in the first loop.
            For Each ctrl As Control In Panel_CITRIX.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_Appfolder.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_SRVFolder.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_WGFolder.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_CITRIXAPP.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_CitrixInfo.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_APPV.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_APPVPROPS.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_APPVTARGET.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In Panel_AppVInfo.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            For Each ctrl As Control In PanelCTXWorkerGroup.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next
            ' A further nesting level is not visited, so controls inside a container within one of
            ' these panels keep their size.
            For Each ctrl As Control In Panel_CITRIXSRV.Controls
                With ctrl
                    .Width += CInt(.Width * nWidthFactor)
                    .Height += CInt(.Height * nHeightFactor)
                    .Left += CInt(.Left * nWidthFactor)
                    .Top += CInt(.Top * nHeightFactor)
                End With
            Next

            'hold on to the new width and height 
            ' so we can recalculate the size if the window changes
            CanvasWidth = Me.Width
            CanvasHeight = Me.Height
            ' Shows the form again only after every control and the new baseline are set.
            Me.Visible = True
        End If
    End Sub

End Class
