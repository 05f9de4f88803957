''' <summary>
''' Runs the program from its startup or from its main form and answers its boxes through Ui. On a
''' first launch Register opens with its trial button. Pressing that button shows the trial message;
''' the main form that MyApplication creates must then be shown and enabled, and the name setting
''' becomes Trial. Closing Register instead leaves the main form hidden and the setting at its
''' default, and the About label opens the About box.
''' </summary>
Public Class StartTests

    <Fact>
    Sub FirstLaunchShowsRegisterWithTrialAndTheTrialOpensTheMainFormMyApplicationCreates()
        FreshStart()
        ' A new MyApplication runs the same startup as the program, in this thread, and Run
        ' returns once the application ends.
        Dim app As New Global.ResizeIt.My.MyApplication()
        Dim trialOffered, mainEnabled As Boolean
        Answering(Sub() app.Run(New String() {}),
                  Function(box)
                      If box IsNot Program.Forms.Register Then Return False
                      trialOffered = Program.Forms.Register.btn_trial.Visible
                      Return Press(box, "RUN FREE TRIAL")
                  End Function,
                  AddressOf PressOk,
                  Function(box)
                      ' This step waits until the main form is visible, reads its Enabled state
                      ' after the trial, and then closes the form so that Run can return.
                      If Not Program.Forms.Form1.Visible Then Return False
                      mainEnabled = Program.Forms.Form1.Enabled
                      Program.Forms.Form1.Close()
                      Return True
                  End Function)

        Assert.True(trialOffered)
        Assert.Equal("Trial Started, you have 5 times to use this program for free.", Messages.Single())
        Assert.True(mainEnabled, "the main form stays disabled after the trial starts")
        Assert.Equal("Trial", Setting("name"))
    End Sub

    <Fact>
    Sub ClosingRegisterOnFirstLaunchEndsTheProgram()
        FreshStart()
        Dim app As New Global.ResizeIt.My.MyApplication()
        Dim main As Global.ResizeIt.Form1 = Nothing
        Answering(Sub() app.Run(New String() {}),
                  Function(box)
                      If box IsNot Program.Forms.Register Then Return False
                      ' The main form is read while Register is still open, so the test keeps a
                      ' reference to it after Run has ended.
                      main = Program.Forms.Form1
                      box.Close()
                      Return True
                  End Function)

        Assert.False(main.Visible)
        ' Setting returns invalid when nothing is stored, so no name was saved.
        Assert.Equal("invalid", Setting("name"))
    End Sub

    <Fact>
    Sub AboutLabelOpensTheAboutBoxWithTheProductName()
        Dim main As Global.ResizeIt.Form1 = MainFormWithTrial()
        Dim about As Global.ResizeIt.AboutBox = Nothing
        Answering(Sub() Click(main.lbl_about),
                  Function(box)
                      about = TryCast(box, Global.ResizeIt.AboutBox)
                      Return about IsNot Nothing AndAlso Press(box, "OK")
                  End Function)

        Assert.Equal("ResizeIt", about.LabelProductName.Text)
        ' Pressing OK has closed the box.
        Assert.False(about.Visible)
    End Sub

End Class
