' Shows a report held in RichTextBox_Report and lets the user print it, preview it or save it as
' an RTF file through menu items. Printing and previewing hand the text box to PrintRTB; printing
' closes the dialog only once the print dialog is confirmed, while preview leaves it open. Saving
' uses a SaveFileDialog with an .rtf default extension, and the save-and-close item closes the
' dialog whether or not a file was chosen.
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class Dialog_Report

    Private Const AnInch As Long = 1440
    Private Const QuarterInch As Long = 360

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The printer picked in the dialog reaches PrintRTB through its PrinterSettings; cancelling
    ''' the print dialog prints nothing and keeps the report open.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim PrintDialog1 As New PrintDialog()
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PrintRTB.Print(RichTextBox_Report, PrintDialog1.PrinterSettings)
            Me.Close()
        End If
    End Sub

    Private Sub Dialog_Report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub


    ''' <summary>
    ''' If the save dialog is cancelled nothing is written and the report stays open.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Rich Text Files | *.rtf"
        ' A typed file name without an extension gets .rtf appended.
        sfd.DefaultExt = "rtf"
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileopen As String
            fileopen = sfd.FileName
            ' SaveFile given only a path writes the content as rich text format.
            RichTextBox_Report.SaveFile(fileopen)
        End If

    End Sub

    Private Sub SaveCloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCloseToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Rich Text Files | *.rtf"
        sfd.DefaultExt = "rtf"
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileopen As String
            fileopen = sfd.FileName
            RichTextBox_Report.SaveFile(fileopen)
        End If
        ' Close sits outside the If, so cancelling the save dialog still closes the report without
        ' saving it.
        Me.Close()

    End Sub


    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' Preview leaves the dialog open, so printing or saving can follow.
        PrintRTB.PrintPreview(RichTextBox_Report)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
