''' <summary>
''' Runs the program's own forms in the test's thread, and answers the modal boxes they open from a
''' timer, as a person would.
''' </summary>
Friend Module Ui

    ''' <summary>The key of the program's settings: its Application.ProductName.</summary>
    Const Product As String = "ResizeIt"

    ''' <summary>The texts of the message boxes answered by the last Answering.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>Fresh settings and no forms yet, as on a first launch.</summary>
    Sub FreshStart()
        Try
            DeleteSetting(Product)
        Catch ex As ArgumentException
        End Try
        Program.Forms.Form1 = Nothing
        Program.Forms.Register = Nothing
        Program.Forms.AboutBox = Nothing
    End Sub

    ''' <summary>
    ''' Runs body while each step in turn gets the modal box in front (or Nothing) and returns True
    ''' once it has done its part. Fails when a step waits, or body goes on, for more than ten
    ''' seconds after the step before.
    ''' </summary>
    Sub Answering(ByVal body As Action, ByVal ParamArray steps As Func(Of Form, Boolean)())
        Dim done As Integer = 0
        Dim hung As Boolean = False
        Dim sinceLast As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                If sinceLast.Elapsed.TotalSeconds > 10 Then
                    hung = True
                    timer.Stop()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        f.Enabled = True
                        If f.Modal Then f.Hide() Else f.Close()
                    Next
                ElseIf done < steps.Length Then
                    Dim front As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Enabled AndAlso f.Modal)
                    If steps(done)(front) Then
                        done += 1
                        sinceLast.Restart()
                    End If
                End If
            End Sub
        Messages.Clear()
        timer.Start()
        Try
            body()
        Finally
            timer.Dispose()
        End Try
        Assert.Equal(steps.Length, done)
        Assert.False(hung, "the program did not go on after its boxes were answered")
    End Sub

    ''' <summary>Step: reads the message box in front and presses its OK.</summary>
    Function PressOk(ByVal box As Form) As Boolean
        If box Is Nothing OrElse box.GetType().Name <> "MessageBoxForm" Then Return False
        Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
        Return Press(box, "OK")
    End Function

    ''' <summary>
    ''' Presses the button with this text on the form, as a click would. The click is posted, so
    ''' that a box it opens does not block the timer.
    ''' </summary>
    Function Press(ByVal owner As Control, ByVal text As String) As Boolean
        For Each c As Control In owner.Controls
            If TypeOf c Is Button AndAlso c.Text = text AndAlso c.Visible Then
                c.BeginInvoke(New MethodInvoker(AddressOf CType(c, Button).PerformClick))
                Return True
            End If
            If Press(c, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Clicks a control that has no PerformClick, such as a label or a picture box.</summary>
    Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A first launch that starts the trial on Register: the main form, shown and in use.</summary>
    Function MainFormWithTrial() As Global.ResizeIt.Form1
        FreshStart()
        Dim main As Global.ResizeIt.Form1 = Program.Forms.Form1
        Answering(AddressOf main.Show,
                  Function(box) box Is Program.Forms.Register AndAlso Press(box, "RUN FREE TRIAL"),
                  AddressOf PressOk)
        Return main
    End Function

    Function Setting(ByVal name As String) As String
        Return GetSetting(Product, "Config", name, "invalid")
    End Function

End Module
