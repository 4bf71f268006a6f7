''' <summary>
''' Starts the application in-process, launches a second copy of the same assembly once Form1
''' appears, and closes Form1 when StartupNextInstance fires.
''' </summary>
Public Class AppTests
    <Fact>
    Public Sub SecondStartHandsOverAndClosingForm1EndsTheProgram()
        Dim second As Process = Nothing
        Dim form1 = Global.My.MyProject.Forms.Form1
        AddHandler form1.Shown, Sub()
                                    ' This extra form is left open, so Main returning shows that
                                    ' closing Form1 alone ends the run.
                                    Call New Form().Show()
                                    second = Process.Start(GetType(Form1).Assembly.Location)
                                End Sub
        AddHandler Global.My.MyProject.Application.StartupNextInstance, Sub() form1.Close()
        Global.My.MyApplication.Main({})
        ' WaitForExit returns False after 30000 ms, failing the test instead of waiting forever.
        Assert.True(second.WaitForExit(30000))
        Assert.Equal(0, second.ExitCode)
    End Sub
End Class
