<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartsInEvaluationModeAndDisconnected()
        App.Start()
        Assert.Contains("Evaluation Mode", App.StartMessage)
        Assert.Equal("False", App.Form.str_Activated)
        Assert.Equal("XenAppVSync", App.UI(Function() App.Form.Text))
        ' Both labels read Disconnected before any server name has been entered.
        Assert.Equal("Disconnected|Disconnected", App.StartLabels)
    End Sub
End Class
