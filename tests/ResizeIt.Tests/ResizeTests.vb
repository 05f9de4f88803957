''' <summary>
''' Checks Form1's resizing on pictures drawn for each test into a random temp folder, with output
''' going to its out subfolder; the constructor creates both folders and Dispose deletes the whole
''' tree. Resize calls the private processFiles by reflection with that output folder, so no folder
''' dialog is needed. Near compares colours with a tolerance so that lossy formats still pass. The
''' tests cover the fill colour and centring in five formats, the skipping of a file that is not an
''' image, and the status texts when an input is missing.
''' </summary>
Public Class ResizeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own random folder and
    ''' never sees another test's files.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly output As String = Path.Combine(folder, "out")
    Private ReadOnly wide, tall As String

    Sub New()
        ' CreateDirectory also makes the parent folder, so this one call creates both.
        Directory.CreateDirectory(output)
        wide = Draw("wide.png", 400, 200, Color.Red)
        tall = Draw("tall.png", 200, 400, Color.Blue)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    Private Function Draw(ByVal name As String, ByVal width As Integer, ByVal height As Integer, ByVal fill As Color) As String
        Dim file As String = Path.Combine(folder, name)
        Using picture As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(fill)
            End Using
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>processFiles, as Start resizing calls it with the dialogs' choices.</summary>
    Private Sub Resize(ByVal main As Global.ResizeIt.Form1, ByVal ParamArray files As String())
        GetType(Global.ResizeIt.Form1).GetMethod("processFiles", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, New Object() {files, output})
    End Sub

    Private Shared Sub Near(ByVal expected As Color, ByVal actual As Color, ByVal where As String)
        ' Takes the largest difference over the three channels and ignores alpha; for example,
        ' expected (0,255,0) against actual (10,230,3) gives 25, which passes.
        Dim off As Integer = Math.Max(Math.Abs(CInt(expected.R) - actual.R), Math.Max(Math.Abs(CInt(expected.G) - actual.G), Math.Abs(CInt(expected.B) - actual.B)))
        Assert.True(off < 48, where & ": expected " & expected.ToString() & ", found " & actual.ToString())
    End Sub

    <Fact>
    Sub PickedColourFillsTheBarsAroundEachPictureFittedAndCentredInEveryFormat()
        Dim main As Global.ResizeIt.Form1 = MainFormWithTrial()
        ' The sample is white before any pick, so the later check shows that the dialog's choice
        ' took effect.
        Assert.Equal(Color.White.ToArgb(), main.frm_colorSample.BackColor.ToArgb())
        Answering(Sub() Click(main.frm_colorSample),
                  Function(box)
                      If box Is Nothing Then Return False
                      ' The step sets the colour on the form's own ColorDialog, read from its
                      ' private field, and then presses OK so the form takes that colour.
                      Dim dialog As ColorDialog = CType(GetType(Global.ResizeIt.Form1).GetField("backColorDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), ColorDialog)
                      dialog.Color = Color.Lime
                      Return Press(box, "OK")
                  End Function)
        Assert.Equal(Color.Lime.ToArgb(), main.frm_colorSample.BackColor.ToArgb())

        ' Each run after the first starts where the last picture, the tall one, left off.
        For Each format As String In {"Jpeg", "Gif", "Png", "Tiff", "Bmp"}
            main.frm_outputFormat.Text = format
            Resize(main, wide, tall)
            ' Jpeg saves as .jpg and each other format uses its name in lower case; for example,
            ' Tiff gives .tiff.
            Dim extension As String = If(format = "Jpeg", ".jpg", "." & format.ToLower())
            ' 400x200 is drawn 250x125 at Y=62, 200x400 125x250 at X=62.
            Using picture As New Bitmap(Path.Combine(output, "wide" & extension))
                ' Scaling 400x200 by 250/400 gives 250x125, and (250-125)/2 = 62, so the picture
                ' covers rows 62 to 187 of a 250 square.
                Assert.Equal(New Size(250, 250), picture.Size)
                Near(Color.Lime, picture.GetPixel(5, 5), format & " wide corner")
                ' Rows 58 and 191 lie a few pixels outside the 62..187 band and rows 66 and 183 a
                ' few pixels inside it, so blending at the edges does not affect the result.
                Near(Color.Lime, picture.GetPixel(125, 58), format & " wide top bar")
                Near(Color.Red, picture.GetPixel(125, 66), format & " wide top")
                Near(Color.Red, picture.GetPixel(125, 183), format & " wide bottom")
                Near(Color.Lime, picture.GetPixel(125, 191), format & " wide bottom bar")
            End Using
            Using picture As New Bitmap(Path.Combine(output, "tall" & extension))
                ' The tall picture is the same case turned sideways: columns 62 to 187 hold the
                ' picture and the bars lie left and right.
                Near(Color.Lime, picture.GetPixel(58, 125), format & " tall left bar")
                Near(Color.Blue, picture.GetPixel(66, 125), format & " tall left")
                Near(Color.Blue, picture.GetPixel(183, 125), format & " tall right")
                Near(Color.Lime, picture.GetPixel(191, 125), format & " tall right bar")
            End Using
        Next
        ' Only the status left by the last format's run is checked.
        Assert.Equal("Saved successfully", main.lbl_statusMessage.Text)
    End Sub

    <Fact>
    Sub AFileThatIsNotAnImageIsReportedAndSkippedWhileTheOthersAreSaved()
        Dim main As Global.ResizeIt.Form1 = MainFormWithTrial()
        Dim notes As String = Path.Combine(folder, "notes.txt")
        File.WriteAllText(notes, "not a picture")
        main.frm_outputFormat.Text = "Png"
        ' Loading notes.txt fails, so one message box names the file and is answered, and the two
        ' pictures around it are still processed.
        Answering(Sub() Resize(main, wide, notes, tall), AddressOf PressOk)

        Assert.Equal("Error loading image: " & notes, Messages.Single())
        ' Only two files are written; nothing is written for the text file.
        Assert.Equal({"tall.png", "wide.png"}, Directory.GetFiles(output).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal("Saved successfully", main.lbl_statusMessage.Text)
    End Sub

    <Fact>
    Sub StartResizingWithNoImagesFolderFormatOrSizeSavesNothingAndSaysWhatIsMissing()
        Dim main As Global.ResizeIt.Form1 = MainFormWithTrial()
        ' With nothing selected, Start resizing stops at its first check.
        main.btn_startResizing.PerformClick()
        Assert.Equal("No images have been selected", main.lbl_statusMessage.Text)

        ' Once the file picker has been opened and cancelled, Start resizing stops at the folder
        ' check instead of the image check.
        Answering(AddressOf main.frm_selectImageFiles.PerformClick, Function(box) box IsNot Nothing AndAlso Press(box, "Cancel"))
        main.btn_startResizing.PerformClick()
        Assert.Equal("No folder selected for saving images to", main.lbl_statusMessage.Text)

        ' The remaining checks need a folder, so processFiles is called directly with the output
        ' folder, and each call empties one field.
        main.frm_outputFormat.Text = ""
        Resize(main, wide)
        Assert.Equal("No output format selected", main.lbl_statusMessage.Text)
        main.frm_outputFormat.Text = "Png"
        main.frm_resizeToWidth.Text = ""
        Resize(main, wide)
        Assert.Equal("Width and height must be whole numbers above 0", main.lbl_statusMessage.Text)
        ' None of the stopped runs wrote a file.
        Assert.Empty(Directory.GetFiles(output))
    End Sub

End Class
