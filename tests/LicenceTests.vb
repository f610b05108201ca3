' Tests for the licence key check and the activation dialog. The key check and the Activate button
' both leave modWebServices.Licensed false. An empty key is rejected in the dialog itself before
' anything is sent.
Imports GARRONO

''' <summary>The licence checks against the running stand-in of the licence service (README).</summary>
Public Class LicenceTests

    <Fact>
    Public Sub KeyCheckLeavesTheProgramInTrialMode()
        UseLicenceStandIn()
        ' Licensed is set false first, so the assertion shows KeyCheckV3 did not set it.
        modWebServices.Licensed = False
        modWebServices.KeyCheckV3()
        Assert.False(modWebServices.Licensed)
    End Sub

    <Fact>
    Public Sub ActivateSendsTheKeyAndShowsTheServicesRefusal()
        Dim f = StartMain()
        Try
            Dim message = AnswerMsgBox("OK")
            Answer(Of frmActivate)(Sub(d)
                                       d.txtKey.Text = "AAAA-BBBB-CCCC"
                                       d.cmdActivate.PerformClick()
                                       ' This inner handler is registered only after the key has
                                       ' been sent, so it answers the frmActivate shown again
                                       ' after the refusal and cancels it.
                                       Answer(Of frmActivate)(Sub(again) again.cmdCancel.PerformClick())
                                   End Sub)
            f.cmdActivate.PerformClick()
            Assert.Contains("Activation refused", message())
            Assert.False(modWebServices.Licensed)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ActivateWithAnEmptyKeySendsNothing()
        UseLicenceStandIn()
        Dim message = AnswerMsgBox("OK")
        Answer(Of frmActivate)(Sub(d)
                                   d.cmdActivate.PerformClick()
                                   Answer(Of frmActivate)(Sub(again) again.cmdCancel.PerformClick())
                               End Sub)
        ' The dialog is shown on its own, without the main window, since only its key check is
        ' under test.
        Call New frmActivate().ShowDialog()
        Assert.Contains("must enter a licence key", message())
        ' The message must not mention a refusal, which shows no request reached the service.
        Assert.DoesNotContain("refused", message())
    End Sub

End Class
