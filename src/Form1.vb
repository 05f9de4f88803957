' Resizes a batch of chosen images to one fixed width and height, letterboxing each onto a chosen
' background color, and saves them in one chosen format to an output folder. The three dialogs are
' created on first click and kept in fields, so their selections last between clicks, and the
' start button reads the file list and folder from the dialogs themselves. processFiles draws
' every file into one shared bitmap through scaleBitmap, which reads backgroundColor and reuses
' the srcRect and destRect fields. At load, RunRegisteredCheck reads stored registration and trial
' settings and decides whether the Register form stays hidden or opens modally.
Imports System.IO
Imports System.Text.RegularExpressions
Public Class Form1
    ''' <summary>
    ''' Each dialog stays Nothing until its button is first clicked; btn_startResizing treats
    ''' Nothing as no selection.
    ''' </summary>
    Dim sourceFilesDialog As OpenFileDialog = Nothing
    Dim outputDirDialog As FolderBrowserDialog = Nothing
    ''' <summary>
    ''' scaleBitmap reuses both rectangles for every file; srcRect's X and Y are never assigned and
    ''' stay 0, so the whole source image is always drawn.
    ''' </summary>
    Dim srcRect As New Rectangle
    Dim destRect As New Rectangle
    Dim backColorDialog As ColorDialog = Nothing
    ''' <summary>
    ''' Starts as white, is shown in the sample box at load and fills the area around every resized
    ''' image.
    ''' </summary>
    Dim backgroundColor As Color = Color.White

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These strings must match the literals compared in processFiles exactly, since that
        ' comparison decides both the file extension and the save format.
        frm_outputFormat.Items.Add("Jpeg")
        frm_outputFormat.Items.Add("Gif")
        frm_outputFormat.Items.Add("Png")
        frm_outputFormat.Items.Add("Tiff")
        frm_outputFormat.Items.Add("Bmp")
        frm_colorSample.BackColor = backgroundColor
        ' Runs during Load, so the Register dialog may open modally and block here before this
        ' form is first shown.
        Me.RunRegisteredCheck()
    End Sub

    Private Sub frm_selectImageFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frm_selectImageFiles.Click
        ' The filter lists only JPG, GIF and BMP, but "All files" admits anything; files that
        ' cannot be loaded are reported and skipped in processFiles.
        If sourceFilesDialog Is Nothing Then
            sourceFilesDialog = New System.Windows.Forms.OpenFileDialog()
            sourceFilesDialog.Multiselect = True
            sourceFilesDialog.Title = "Select files to resize"
            sourceFilesDialog.Filter = "Image Files(*.JPG;*.GIF;*.BMP)|*.JPG;*.GIF;*.BMP|All files (*.*)|*.*"
            sourceFilesDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        End If

        ' The dialog result is ignored, so after Cancel the count shows whatever FileNames still
        ' holds, which is the earlier selection if there was one.
        sourceFilesDialog.ShowDialog()
        frm_imageList.Text = "Number of images selected: " & sourceFilesDialog.FileNames.Length.ToString

    End Sub

    Private Sub frm_selectDestinationDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frm_selectDestinationDir.Click
        If outputDirDialog Is Nothing Then

            outputDirDialog = New System.Windows.Forms.FolderBrowserDialog
            outputDirDialog.Description = "Select the folder to save resized images to"
            outputDirDialog.ShowNewFolderButton = True

        End If
        ' After Cancel, SelectedPath keeps its earlier value; it is empty only if no folder was
        ' ever chosen. frm_destinationDir only displays the path, because processFiles takes it
        ' from the dialog.
        outputDirDialog.ShowDialog()
        If outputDirDialog.SelectedPath.Length = 0 Then
            lbl_statusMessage.Text = "No folder selected for saving images to"
        Else
            frm_destinationDir.Text = outputDirDialog.SelectedPath
        End If

    End Sub

    Private Sub frm_colorSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frm_colorSample.Click
        If backColorDialog Is Nothing Then
            backColorDialog = New System.Windows.Forms.ColorDialog
            ' Seeded once; afterwards the dialog keeps its own last color, which stays equal to
            ' backgroundColor because only OK changes either one.
            backColorDialog.Color = backgroundColor
        End If
        If backColorDialog.ShowDialog() = DialogResult.OK Then
            backgroundColor = backColorDialog.Color
            frm_colorSample.BackColor = backgroundColor
        End If
    End Sub

    Private Sub btn_startResizing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_startResizing.Click
        ' These tests check only that the dialogs exist; an empty file list still reaches
        ' processFiles, which reports it.
        If sourceFilesDialog Is Nothing Then
            lbl_statusMessage.Text = "No images have been selected"
        ElseIf outputDirDialog Is Nothing OrElse outputDirDialog.SelectedPath.Length = 0 Then
            lbl_statusMessage.Text = "No folder selected for saving images to"

        Else
            processFiles(sourceFilesDialog.FileNames, outputDirDialog.SelectedPath)
        End If
    End Sub

    Private Sub processFiles(ByVal FileNames As String(), ByVal outputPath As String)
        Dim numFiles As Integer = FileNames.Length
        If numFiles = 0 Then
            lbl_statusMessage.Text = "No images have been selected"
            Exit Sub

        End If
        ' Only the five names added in Form1_Load give a file name and a save below.
        If frm_outputFormat.Items.IndexOf(frm_outputFormat.Text) < 0 Then
            lbl_statusMessage.Text = "No output format selected"
            Exit Sub
        End If
        lbl_statusMessage.Text = "Number of images selected: " & numFiles.ToString
        Dim currFileNum As Integer = 0
        ' A single bitmap is reused for every file, so scaleBitmap must repaint the background
        ' each time or parts of the previous image would remain. Width and height come straight
        ' from the text boxes; text CInt cannot convert, or a size below 1, stops here, before any
        ' file is read.
        Dim destBitmap As Bitmap
        Try
            destBitmap = New Bitmap(CInt(frm_resizeToWidth.Text), CInt(frm_resizeToHeight.Text))
        Catch
            lbl_statusMessage.Text = "Width and height must be whole numbers above 0"
            Exit Sub
        End Try
        Dim outFileName As String
        Dim img As Bitmap

        ' The bar counts only files already saved, so for 4 files it shows CInt(100 * (2 / 4)) =
        ' 50 while the third is being worked on; a skipped load does not advance it.
        For Each FileName As String In FileNames
            'update status bar
            frm_convertingStatusBar.Value = CInt(100 * (currFileNum / numFiles))
            Try
                ' If a file fails to load, a message is shown and the loop goes on to the next
                ' file without counting it.
                img = New Bitmap(FileName)
            Catch
                MessageBox.Show("Error loading image: " & FileName, "Load Image")
                Continue For
            End Try
            'Display the image loaded to the preview box
            frm_previewBox.Image = img
            ' The loop runs on the UI thread without returning to the message loop, so the preview
            ' repaints only when it is forced to.
            Me.Update()
            scaleBitmap(destBitmap, img)
            ' The preview is moved to the shared bitmap before img is disposed, so it never points
            ' at a disposed image; the next file overwrites what it shows.
            frm_previewBox.Image = destBitmap
            frm_previewBox.Update()
            img.Dispose()

            ' Source Path\Bob.xxx -> Destination Path\Bob.jpg
            If frm_outputFormat.Text = "Jpeg" Then
                ' For example, C:\in\Bob.gif with Png selected becomes outputPath\Bob.png. Sources
                ' with the same base name in different folders get the same output path.
                outFileName = Path.Combine(outputPath, Path.GetFileNameWithoutExtension(FileName) & ".jpg")
            End If
            If frm_outputFormat.Text = "Gif" Then
                outFileName = Path.Combine(outputPath, Path.GetFileNameWithoutExtension(FileName) & ".gif")
            End If
            If frm_outputFormat.Text = "Bmp" Then
                outFileName = Path.Combine(outputPath, Path.GetFileNameWithoutExtension(FileName) & ".bmp")
            End If
            If frm_outputFormat.Text = "Png" Then
                outFileName = Path.Combine(outputPath, Path.GetFileNameWithoutExtension(FileName) & ".png")
            End If
            If frm_outputFormat.Text = "Tiff" Then
                outFileName = Path.Combine(outputPath, Path.GetFileNameWithoutExtension(FileName) & ".tiff")
            End If
            lbl_statusMessage.Text = "Saving: " & outFileName

            ' A failed save ends the whole batch, unlike a failed load, and leaves the bar and the
            ' "Saving:" status where they were.
            Try
                If frm_outputFormat.Text = "Jpeg" Then
                    destBitmap.Save(outFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                If frm_outputFormat.Text = "Gif" Then
                    destBitmap.Save(outFileName, System.Drawing.Imaging.ImageFormat.Gif)
                End If
                If frm_outputFormat.Text = "Bmp" Then
                    destBitmap.Save(outFileName, System.Drawing.Imaging.ImageFormat.Bmp)
                End If
                If frm_outputFormat.Text = "Png" Then
                    destBitmap.Save(outFileName, System.Drawing.Imaging.ImageFormat.Png)
                End If
                If frm_outputFormat.Text = "Tiff" Then
                    destBitmap.Save(outFileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End If
            Catch
                MessageBox.Show("Error saving image: " & outFileName, "Save Image")
                Exit Sub

            End Try
            currFileNum += 1
        Next
        ' Set to 100 explicitly, since the last value written inside the loop is below 100.
        frm_convertingStatusBar.Value = 100
        lbl_statusMessage.Text = "Saved successfully"
    End Sub
    ''' <summary>
    ''' Fits src inside dest without changing its aspect ratio, centres it on one axis and paints
    ''' the rest with backgroundColor; dest is drawn over in place.
    ''' </summary>
    Private Sub scaleBitmap(ByVal dest As Bitmap, ByVal src As Bitmap)
        ' Aspect ratio- width divided by height
        ' srcAspect > destAspect so fit to *width* of image
        ' srcAspect <= destAspect so fit to *height* of image

        destRect.Width = dest.Width
        destRect.Height = dest.Height

        ' Using disposes the Graphics even if drawing throws, so the shared bitmap is not left
        ' locked.
        Using g As Graphics = Graphics.FromImage(dest)
            Dim backBrush As New SolidBrush(backgroundColor)
            ' The whole destination is filled, since destRect may still hold the last picture's offset.
            g.FillRectangle(backBrush, 0, 0, dest.Width, dest.Height)
            backBrush.Dispose()
            srcRect.Width = src.Width
            srcRect.Height = src.Height

            Dim srcAspect As Single
            Dim destAspect As Single

            ' "/" gives a Double, so the ratio keeps its fraction. Example: 800x600 into 400x400
            ' gives 1.333 > 1.0, so the width is 400, height CInt(400 / 1.333) = 300 and Y = 50;
            ' 600x800 gives 0.75, so the height is 400, width 300 and X = 50.
            srcAspect = CSng(src.Width / src.Height)
            destAspect = CSng(dest.Width / dest.Height)

            ' Wider than the destination -- scale by width
            If srcAspect > destAspect Then

                destRect.Width = dest.Width
                destRect.Height = CInt(dest.Width / srcAspect)
                destRect.X = 0
                ' CInt rounds halves to even, so an odd leftover such as (401 - 300) / 2 = 50.5
                ' gives an offset of 50.
                destRect.Y = CInt((dest.Height - destRect.Height) / 2)

                ' Taller than destination - scale by height
            Else
                destRect.Height = dest.Height
                destRect.Width = CInt(dest.Height * srcAspect)
                destRect.X = CInt((dest.Width - destRect.Width) / 2)
                destRect.Y = 0
            End If
            ' Scales the whole srcRect into destRect; the fill above stays visible in the margins
            ' left on either side.
            g.DrawImage(src, destRect, srcRect, GraphicsUnit.Pixel)

        End Using

    End Sub

    Private Sub lbl_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_about.Click
        AboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads three settings stored under the product name in the "Config" section; any missing
    ''' value comes back as "invalid".
    ''' </summary>
    Public Sub RunRegisteredCheck()

        ' read values stored on registry from last launch
        Dim stName As String = GetSetting(Application.ProductName, "Config", "name", "invalid")
        Dim stSerial As String = GetSetting(Application.ProductName, "Config", "serial", "invalid")
        Dim stTrialSerial As String = GetSetting(Application.ProductName, "Config", "trialSerial", "invalid")

        ' Holds the four numeric groups of the serial expected for the stored name; the constants
        ' below are multipliers only.
        Dim nameLength, CodeBase, code2Multi, codeMulti, codeSum, codeSum2, serialResult, codeSum3 As Integer
        ' initialize variables
        CodeBase = 0
        codeMulti = 0
        codeSum2 = 0
        codeSum3 = 0

        ' set local varibles
        CodeBase = 74151
        codeMulti = 103683
        codeSum2 = 142845
        codeSum3 = 171093

        'calculating serial value from string
        Dim str As String
        ' Letters are counted case-insensitively over the stored name plus a fixed suffix; four
        ' letter ranges each give one group as (count + offset) × constant.
        str = stName & "ResizeIt" 'name of project/assembly
        Dim mymatchcollectionA As MatchCollection = Regex.Matches(str, "a", RegexOptions.IgnoreCase)
        Dim mymatchcollectionB As MatchCollection = Regex.Matches(str, "b", RegexOptions.IgnoreCase)
        Dim mymatchcollectionC As MatchCollection = Regex.Matches(str, "c", RegexOptions.IgnoreCase)
        Dim mymatchcollectionD As MatchCollection = Regex.Matches(str, "d", RegexOptions.IgnoreCase)
        Dim mymatchcollectionE As MatchCollection = Regex.Matches(str, "e", RegexOptions.IgnoreCase)
        Dim mymatchcollectionF As MatchCollection = Regex.Matches(str, "f", RegexOptions.IgnoreCase)
        Dim mymatchcollectionG As MatchCollection = Regex.Matches(str, "g", RegexOptions.IgnoreCase)
        Dim mymatchcollectionH As MatchCollection = Regex.Matches(str, "h", RegexOptions.IgnoreCase)
        Dim mymatchcollectionI As MatchCollection = Regex.Matches(str, "i", RegexOptions.IgnoreCase)
        Dim mymatchcollectionJ As MatchCollection = Regex.Matches(str, "j", RegexOptions.IgnoreCase)
        Dim mymatchcollectionK As MatchCollection = Regex.Matches(str, "k", RegexOptions.IgnoreCase)
        Dim mymatchcollectionL As MatchCollection = Regex.Matches(str, "l", RegexOptions.IgnoreCase)
        Dim mymatchcollectionM As MatchCollection = Regex.Matches(str, "m", RegexOptions.IgnoreCase)
        Dim mymatchcollectionN As MatchCollection = Regex.Matches(str, "n", RegexOptions.IgnoreCase)
        Dim mymatchcollectionO As MatchCollection = Regex.Matches(str, "o", RegexOptions.IgnoreCase)
        Dim mymatchcollectionP As MatchCollection = Regex.Matches(str, "p", RegexOptions.IgnoreCase)
        Dim mymatchcollectionQ As MatchCollection = Regex.Matches(str, "q", RegexOptions.IgnoreCase)
        Dim mymatchcollectionR As MatchCollection = Regex.Matches(str, "r", RegexOptions.IgnoreCase)
        Dim mymatchcollectionS As MatchCollection = Regex.Matches(str, "s", RegexOptions.IgnoreCase)
        Dim mymatchcollectionT As MatchCollection = Regex.Matches(str, "t", RegexOptions.IgnoreCase)
        Dim mymatchcollectionU As MatchCollection = Regex.Matches(str, "u", RegexOptions.IgnoreCase)
        Dim mymatchcollectionV As MatchCollection = Regex.Matches(str, "v", RegexOptions.IgnoreCase)
        Dim mymatchcollectionW As MatchCollection = Regex.Matches(str, "w", RegexOptions.IgnoreCase)
        Dim mymatchcollectionX As MatchCollection = Regex.Matches(str, "x", RegexOptions.IgnoreCase)
        Dim mymatchcollectionY As MatchCollection = Regex.Matches(str, "y", RegexOptions.IgnoreCase)
        Dim mymatchcollectionZ As MatchCollection = Regex.Matches(str, "z", RegexOptions.IgnoreCase)
        nameLength = (mymatchcollectionA.Count + mymatchcollectionB.Count + mymatchcollectionC.Count + mymatchcollectionD.Count + mymatchcollectionE.Count + mymatchcollectionF.Count + mymatchcollectionG.Count + 50) * CodeBase
        code2Multi = (mymatchcollectionH.Count + mymatchcollectionI.Count + mymatchcollectionJ.Count + mymatchcollectionK.Count + mymatchcollectionL.Count + mymatchcollectionM.Count + mymatchcollectionN.Count + 40) * codeMulti
        codeSum = (mymatchcollectionO.Count + mymatchcollectionP.Count + mymatchcollectionQ.Count + mymatchcollectionR.Count + mymatchcollectionS.Count + mymatchcollectionT.Count + mymatchcollectionU.Count + 30) * codeSum2
        serialResult = (mymatchcollectionV.Count + mymatchcollectionW.Count + mymatchcollectionX.Count + mymatchcollectionY.Count + mymatchcollectionZ.Count + 60) * codeSum3

        ' Each trial branch matches one stored value and writes the next stage's value, so each
        ' launch moves one stage along; "And" evaluates both sides, but with plain string
        ' comparisons the result is the same.
        If stName = "Trial" And stTrialSerial = "74564-78976-23543-67456" Then
            MsgBox("Trial period running,4 more uses allowed.")
            Register.btn_trial.Hide()
            SaveSetting(Application.ProductName, "Config", "trialSerial", "78764-78976-25443-62356")
            Register.Hide()

        ElseIf stName = "Trial" And stTrialSerial = "78764-78976-25443-62356" Then
            MsgBox("Trial period running, 3 more uses allowed.")
            Register.btn_trial.Hide()
            SaveSetting(Application.ProductName, "Config", "trialSerial", "57763-45873-75241-92155")
            Register.Hide()

        ElseIf stName = "Trial" And stTrialSerial = "57763-45873-75241-92155" Then
            MsgBox("Trial period running, 2 more uses allowed.")
            Register.btn_trial.Hide()
            SaveSetting(Application.ProductName, "Config", "trialSerial", "67863-55673-76731-99865")
            Register.Hide()

        ElseIf stName = "Trial" And stTrialSerial = "67863-55673-76731-99865" Then
            MsgBox("Trial period running, 1 more uses allowed.")
            Register.btn_trial.Hide()
            SaveSetting(Application.ProductName, "Config", "trialSerial", "38767-44673-77281-22851")
            Register.Hide()

        ElseIf stName = "Trial" And stTrialSerial = "38767-44673-77281-22851" Then
            MsgBox("Trial ends after this use.")
            Register.btn_trial.Hide()
            SaveSetting(Application.ProductName, "Config", "trialSerial", "45767-43473-77231-23651")
            Register.Hide()

        ElseIf stName = "Trial" And stTrialSerial = "45767-43473-77231-23651" Then
            Register.btn_trial.Hide()
            MsgBox("Trial Expired! Please purchase to continue.")
            Register.ShowDialog()

        ElseIf stSerial = nameLength & "-" & code2Multi & "-" & codeSum & "-" & serialResult Then
            Register.Hide()
            ' Mono leaves this form disabled when the modal Register is hidden rather than closed.
            Me.Enabled = True
            ' An empty trial value is neither "invalid" nor any stage value, so if a later check
            ' fails, the Else branch leaves the trial button's visibility unchanged.
            SaveSetting(Application.ProductName, "Config", "trialSerial", "") ' Stop trial version

        Else
            ' When Register is already open, only its message text changes, rather than a second
            ' modal dialog opening.
            If Register.Visible Then
                ' "invalid" has a nonzero length, so it is hidden first and then shown again
                ' below; any other stored value leaves the button hidden. The order of these two
                ' tests decides that result.
                If stTrialSerial.Length > 0 Then
                    Register.btn_trial.Hide()
                End If
                If stTrialSerial = "invalid" Then
                    Register.btn_trial.Show()
                End If
                Register.FRegText.Text = "Incorrect registration information!"
            Else
                If stTrialSerial.Length > 0 Then
                    Register.btn_trial.Hide()
                End If
                If stTrialSerial = "invalid" Then 'Run only when nothing is stored in the registry.
                    Register.btn_trial.Show()
                End If
                ' Blocks until Register closes; when called from Form1_Load, loading does not
                ' finish until then.
                Register.ShowDialog()
            End If
        End If

    End Sub

End Class
