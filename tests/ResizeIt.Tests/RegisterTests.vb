''' <summary>
''' Drives the registration flow through the Ui helpers: each test starts from fresh settings, runs
''' a call on the main form and answers the boxes it opens in the order given. The first test uses
''' up the trial begun by MainFormWithTrial, one message per check, until Register opens again
''' without its trial button. The second types registration details into Register and checks that
''' they are refused while the form stays open.
''' </summary>
Public Class RegisterTests

    <Fact>
    Sub EachLaterCheckWalksTheTrialChainThenExpiresAndShowsRegisterWithoutTrial()
        Dim main As Global.ResizeIt.Form1 = MainFormWithTrial()
        ' Five checks each answer one message box, in this order; Messages.Single holds only that
        ' check's text because Answering clears the list each time.
        For Each expected As String In {"4 more uses", "3 more uses", "2 more uses", "1 more uses", "Trial ends after this use."}
            Answering(AddressOf main.RunRegisteredCheck, AddressOf PressOk)
            Assert.Contains(expected, Messages.Single())
        Next

        ' Starts True so that only the step's reading of the button can make the assertion below
        ' pass.
        Dim trialOffered As Boolean = True
        ' The sixth check shows the expiry message first and then opens Register, so PressOk comes
        ' before the step that reads the trial button and closes the box.
        Answering(AddressOf main.RunRegisteredCheck, AddressOf PressOk,
                  Function(box)
                      If box IsNot Program.Forms.Register Then Return False
                      trialOffered = Program.Forms.Register.btn_trial.Visible
                      box.Close()
                      Return True
                  End Function)
        Assert.Equal("Trial Expired! Please purchase to continue.", Messages.Single())
        Assert.False(trialOffered)
    End Sub

    <Fact>
    Sub WrongNameAndSerialAreRefusedAndRegisterStaysOpen()
        FreshStart()
        Dim main As Global.ResizeIt.Form1 = Program.Forms.Form1
        Dim register As Global.ResizeIt.Register = Nothing
        Dim stillOpen As Boolean
        Answering(AddressOf main.Show,
                  Function(box)
                      register = TryCast(box, Global.ResizeIt.Register)
                      If register Is Nothing Then Return False
                      register.FRegName.Text = "Jane Doe"
                      register.FRegSerial.Text = "12345-67890-12345-67890"
                      Return Press(register, "Register")
                  End Function,
                  Function(box)
                      ' The step waits for the refusal text, which shows the posted Register click
                      ' has run, then notes whether Register is still the modal form in front.
                      If register.FRegText.Text <> "Incorrect registration information!" Then Return False
                      stillOpen = box Is register
                      register.Close()
                      Return True
                  End Function)
        Assert.True(stillOpen)
    End Sub

End Class
