Public Class Register

    ''' <summary>
    ''' Closing this form also closes Form1, so dismissing it ends the whole app.
    ''' </summary>
    Private Sub Register_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'If we close the register form then close down the whole app. Form1.Close() is ignored
        ' under Mono while this modal form is still active, Application.Exit() ends it on both.
        Application.Exit()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Save the details
        SaveSetting(Application.ProductName, "Config", "name", FRegName.Text)
        ' Both values are saved before RunRegisteredCheck runs, so the check sees what was just
        ' entered.
        SaveSetting(Application.ProductName, "Config", "serial", FRegSerial.Text)


        'Now run the registered check to do the trial times etc
        Form1.RunRegisteredCheck()

    End Sub

    Private Sub Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Process.Start("http://www.vendor.example")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_trial.Click

        SaveSetting(Application.ProductName, "Config", "name", "Trial")
        SaveSetting(Application.ProductName, "Config", "trialSerial", "74564-78976-23543-67456")
        MsgBox("Trial Started, you have 5 times to use this program for free.")
        ' Hide rather than Close, because closing would trigger FormClosed and shut down Form1.
        Me.Hide()
        ' Mono enables the forms that ShowDialog disabled only when the dialog closes.
        Form1.Enabled = True

    End Sub

End Class
