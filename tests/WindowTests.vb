''' <summary>
''' These tests drive the running application through the shared App helper: connect, pick a farm,
''' click buttons on the main form or its dialogs, and answer the modal boxes those clicks raise.
''' Clicks that open a modal box are queued with App.Post or BeginInvoke so the test thread stays
''' free to answer it with App.Answer, and App.Done closes each such exchange. The report test runs
''' save, preview, print, save-and-close and close in turn, reopening the window after each step
''' that disposes it.
''' </summary>
Public Class WindowTests
    ''' <summary>
    ''' The print step counts files in this folder before and after printing, so a new file is taken
    ''' as proof the print job ran.
    ''' </summary>
    Private Shared ReadOnly Pdfs As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    <Fact>
    Public Sub ReportWindowSavesPreviewsPrintsAndCloses()
        App.Connect()
        App.SelectFarm("Farm")
        ' Kept as a delegate because the report window is reopened twice after print and
        ' save-and-close dispose it.
        Dim run As Action = Sub()
                                App.Form.RadioButton_CTXRep2.Checked = True
                                App.Form.Button_CTXReport.PerformClick()
                            End Sub
        Dim window As Dialog_Report = App.OpenReport(run)
        Dim saved As String = IO.Path.Combine(App.Data, "report.rtf")
        App.Post(Sub() window.SaveToolStripMenuItem.PerformClick())
        App.Answer("Save", saved)
        App.Done()
        Dim rtf As String = IO.File.ReadAllText(saved)
        Assert.StartsWith("{\rtf", rtf)
        Assert.Contains("Citrix Application Report (App-V Only)", rtf)

        App.Post(Sub() window.PrintPreviewToolStripMenuItem.PerformClick())
        Dim preview As PrintPreviewDialog = App.WaitFor(Of PrintPreviewDialog)(Function(p) True)
        ' Reads, on the preview's UI thread, the first non-public instance field of type
        ' PreviewPageInfo() by reflection; a non-empty array means at least one page was rendered.
        Dim pages As Array = App.OnUI(preview, New Func(Of Array)(Function() GetType(PrintPreviewControl).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            First(Function(f) f.FieldType Is GetType(Printing.PreviewPageInfo())).GetValue(preview.PrintPreviewControl)))
        Assert.True(pages.Length > 0, "no page previewed")
        App.Answer("Close")
        App.Done()

        ' Zero when the folder does not exist yet, so the first PDF still counts as new.
        Dim printedBefore As Integer = If(IO.Directory.Exists(Pdfs), IO.Directory.GetFiles(Pdfs).Length, 0)
        App.Post(Sub() window.PrintToolStripMenuItem.PerformClick())
        App.Answer("OK")
        App.Done()
        Dim deadline As Date = Date.Now.AddSeconds(30)
        ' Polls every 200 ms for up to 30 seconds; the assert below decides the outcome.
        Do While (Not IO.Directory.Exists(Pdfs) OrElse IO.Directory.GetFiles(Pdfs).Length = printedBefore) AndAlso Date.Now < deadline
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(IO.Directory.GetFiles(Pdfs).Length > printedBefore, "the printer wrote no PDF")
        Assert.True(window.IsDisposed)

        window = App.OpenReport(run)
        App.Post(Sub() window.SaveCloseToolStripMenuItem.PerformClick())
        ' Deleting the earlier file makes the existence check prove that save-and-close wrote it
        ' again.
        IO.File.Delete(saved)
        App.Answer("Save", saved)
        App.Done()
        Assert.True(IO.File.Exists(saved))
        Assert.True(window.IsDisposed)

        window = App.OpenReport(run)
        ' Close raises no prompt, so the click runs synchronously on the UI thread.
        App.OnUI(window, New Action(Sub() window.CloseToolStripMenuItem.PerformClick()))
        Assert.True(window.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndAWrongSerialKeepsEvaluationMode()
        App.Connect()
        App.SelectFarm("Farm")
        App.Post(Sub() App.Form.Button_About.PerformClick())
        Dim about As Dialog_About = App.WaitFor(Of Dialog_About)(Function(d) True)
        Assert.StartsWith("Product Version: ", App.OnUI(about, New Func(Of String)(Function() about.Label_ProdVersion.Text)))
        about.BeginInvoke(New Action(Sub() about.Button_ProdActivate.PerformClick()))
        ' The first answer submits a wrongly formatted serial; the second dismisses the error box
        ' and returns its text.
        App.Answer("OK", "ABCD1234-EFGH5678")
        Assert.Contains("Incorrect product code format", App.Answer("OK"))
        App.Done()
        Assert.Equal("False", App.Form.str_Activated)
    End Sub

    <Fact>
    Public Sub ResizeScalesTheControlsAndClosingEndsTheHosts()
        App.Connect()
        Dim before As Size = App.UI(Function() App.Form.Panel_APPV.Size)
        App.UI(Sub() App.Form.Width += App.Form.Width \ 2)
        Dim after As Size = App.UI(Function() App.Form.Panel_APPV.Size)
        ' Width grows by half, so a 200-wide panel must end between 280 and 320.
        Assert.InRange(after.Width, before.Width * 14 \ 10, before.Width * 16 \ 10)
        Assert.Equal(before.Height, after.Height)
        Assert.Equal(2, App.HostProcesses())
        App.UI(Sub() App.Form.Close())
        Dim deadline As Date = Date.Now.AddSeconds(10)
        ' The hosts may exit after the form closes, so this polls for up to 10 seconds.
        Do While App.HostProcesses() > 0 AndAlso Date.Now < deadline
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal(0, App.HostProcesses())
    End Sub
End Class
