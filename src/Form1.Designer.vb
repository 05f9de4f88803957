<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbl_about = New System.Windows.Forms.Label
        Me.lbl_statusMessage = New System.Windows.Forms.Label
        Me.btn_startResizing = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.frm_imageList = New System.Windows.Forms.TextBox
        Me.lbl_destination = New System.Windows.Forms.Label
        Me.frm_destinationDir = New System.Windows.Forms.TextBox
        Me.frm_selectDestinationDir = New System.Windows.Forms.Button
        Me.frm_selectImageFiles = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.frm_outputFormat = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.frm_colorSample = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.sizeSelectLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.frm_resizeToWidth = New System.Windows.Forms.TextBox
        Me.frm_resizeToHeight = New System.Windows.Forms.TextBox
        Me.frm_previewBox = New System.Windows.Forms.PictureBox
        Me.frm_convertingStatusBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.frm_colorSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frm_previewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 431)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Processing bar"
        '
        'lbl_about
        '
        Me.lbl_about.AutoSize = True
        Me.lbl_about.Location = New System.Drawing.Point(358, 9)
        Me.lbl_about.Name = "lbl_about"
        Me.lbl_about.Size = New System.Drawing.Size(35, 13)
        Me.lbl_about.TabIndex = 33
        Me.lbl_about.Text = "About"
        '
        'lbl_statusMessage
        '
        Me.lbl_statusMessage.AutoSize = True
        Me.lbl_statusMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_statusMessage.Location = New System.Drawing.Point(18, 5)
        Me.lbl_statusMessage.Name = "lbl_statusMessage"
        Me.lbl_statusMessage.Size = New System.Drawing.Size(0, 16)
        Me.lbl_statusMessage.TabIndex = 32
        '
        'btn_startResizing
        '
        Me.btn_startResizing.Location = New System.Drawing.Point(308, 423)
        Me.btn_startResizing.Name = "btn_startResizing"
        Me.btn_startResizing.Size = New System.Drawing.Size(85, 23)
        Me.btn_startResizing.TabIndex = 31
        Me.btn_startResizing.Text = "Start resizing"
        Me.btn_startResizing.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.frm_imageList)
        Me.GroupBox2.Controls.Add(Me.lbl_destination)
        Me.GroupBox2.Controls.Add(Me.frm_destinationDir)
        Me.GroupBox2.Controls.Add(Me.frm_selectDestinationDir)
        Me.GroupBox2.Controls.Add(Me.frm_selectImageFiles)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(382, 71)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Images"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Select images"
        '
        'frm_imageList
        '
        Me.frm_imageList.Location = New System.Drawing.Point(93, 21)
        Me.frm_imageList.Name = "frm_imageList"
        Me.frm_imageList.ReadOnly = True
        Me.frm_imageList.Size = New System.Drawing.Size(195, 20)
        Me.frm_imageList.TabIndex = 9
        '
        'lbl_destination
        '
        Me.lbl_destination.AutoSize = True
        Me.lbl_destination.Location = New System.Drawing.Point(6, 51)
        Me.lbl_destination.Name = "lbl_destination"
        Me.lbl_destination.Size = New System.Drawing.Size(73, 13)
        Me.lbl_destination.TabIndex = 5
        Me.lbl_destination.Text = "Save to folder"
        '
        'frm_destinationDir
        '
        Me.frm_destinationDir.Location = New System.Drawing.Point(93, 44)
        Me.frm_destinationDir.Name = "frm_destinationDir"
        Me.frm_destinationDir.ReadOnly = True
        Me.frm_destinationDir.Size = New System.Drawing.Size(195, 20)
        Me.frm_destinationDir.TabIndex = 6
        '
        'frm_selectDestinationDir
        '
        Me.frm_selectDestinationDir.Location = New System.Drawing.Point(297, 44)
        Me.frm_selectDestinationDir.Name = "frm_selectDestinationDir"
        Me.frm_selectDestinationDir.Size = New System.Drawing.Size(77, 20)
        Me.frm_selectDestinationDir.TabIndex = 7
        Me.frm_selectDestinationDir.Text = "Browse"
        Me.frm_selectDestinationDir.UseVisualStyleBackColor = True
        '
        'frm_selectImageFiles
        '
        Me.frm_selectImageFiles.Location = New System.Drawing.Point(296, 21)
        Me.frm_selectImageFiles.Name = "frm_selectImageFiles"
        Me.frm_selectImageFiles.Size = New System.Drawing.Size(77, 20)
        Me.frm_selectImageFiles.TabIndex = 11
        Me.frm_selectImageFiles.Text = "Browse"
        Me.frm_selectImageFiles.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.frm_outputFormat)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.frm_colorSample)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.sizeSelectLabel)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.frm_resizeToWidth)
        Me.GroupBox1.Controls.Add(Me.frm_resizeToHeight)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 346)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 71)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output Settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(160, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "New image format/extension"
        '
        'frm_outputFormat
        '
        Me.frm_outputFormat.FormattingEnabled = True
        Me.frm_outputFormat.Location = New System.Drawing.Point(304, 19)
        Me.frm_outputFormat.Name = "frm_outputFormat"
        Me.frm_outputFormat.Size = New System.Drawing.Size(71, 21)
        Me.frm_outputFormat.TabIndex = 26
        Me.frm_outputFormat.Text = "Jpeg"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(160, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Image background color"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "New width"
        '
        'frm_colorSample
        '
        Me.frm_colorSample.BackColor = System.Drawing.Color.Black
        Me.frm_colorSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frm_colorSample.Location = New System.Drawing.Point(304, 45)
        Me.frm_colorSample.Name = "frm_colorSample"
        Me.frm_colorSample.Size = New System.Drawing.Size(69, 16)
        Me.frm_colorSample.TabIndex = 22
        Me.frm_colorSample.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(114, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "pixels"
        '
        'sizeSelectLabel
        '
        Me.sizeSelectLabel.AutoSize = True
        Me.sizeSelectLabel.Location = New System.Drawing.Point(114, 25)
        Me.sizeSelectLabel.Name = "sizeSelectLabel"
        Me.sizeSelectLabel.Size = New System.Drawing.Size(33, 13)
        Me.sizeSelectLabel.TabIndex = 8
        Me.sizeSelectLabel.Text = "pixels"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "New height"
        '
        'frm_resizeToWidth
        '
        Me.frm_resizeToWidth.Location = New System.Drawing.Point(74, 19)
        Me.frm_resizeToWidth.Name = "frm_resizeToWidth"
        Me.frm_resizeToWidth.Size = New System.Drawing.Size(40, 20)
        Me.frm_resizeToWidth.TabIndex = 14
        Me.frm_resizeToWidth.Text = "250"
        '
        'frm_resizeToHeight
        '
        Me.frm_resizeToHeight.Location = New System.Drawing.Point(74, 45)
        Me.frm_resizeToHeight.Name = "frm_resizeToHeight"
        Me.frm_resizeToHeight.Size = New System.Drawing.Size(40, 20)
        Me.frm_resizeToHeight.TabIndex = 15
        Me.frm_resizeToHeight.Text = "250"
        '
        'frm_previewBox
        '
        Me.frm_previewBox.BackColor = System.Drawing.Color.Black
        Me.frm_previewBox.Location = New System.Drawing.Point(12, 108)
        Me.frm_previewBox.Name = "frm_previewBox"
        Me.frm_previewBox.Size = New System.Drawing.Size(382, 228)
        Me.frm_previewBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.frm_previewBox.TabIndex = 28
        Me.frm_previewBox.TabStop = False
        '
        'frm_convertingStatusBar
        '
        Me.frm_convertingStatusBar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.frm_convertingStatusBar.Location = New System.Drawing.Point(86, 425)
        Me.frm_convertingStatusBar.Name = "frm_convertingStatusBar"
        Me.frm_convertingStatusBar.Size = New System.Drawing.Size(216, 21)
        Me.frm_convertingStatusBar.TabIndex = 27
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 451)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbl_about)
        Me.Controls.Add(Me.lbl_statusMessage)
        Me.Controls.Add(Me.btn_startResizing)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.frm_previewBox)
        Me.Controls.Add(Me.frm_convertingStatusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "ResizeIt - bulk image resizer"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.frm_colorSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frm_previewBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_about As System.Windows.Forms.Label
    Friend WithEvents lbl_statusMessage As System.Windows.Forms.Label
    Friend WithEvents btn_startResizing As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents frm_imageList As System.Windows.Forms.TextBox
    Private WithEvents lbl_destination As System.Windows.Forms.Label
    Private WithEvents frm_destinationDir As System.Windows.Forms.TextBox
    Friend WithEvents frm_selectDestinationDir As System.Windows.Forms.Button
    Friend WithEvents frm_selectImageFiles As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents frm_outputFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frm_colorSample As System.Windows.Forms.PictureBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents sizeSelectLabel As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents frm_resizeToWidth As System.Windows.Forms.TextBox
    Friend WithEvents frm_resizeToHeight As System.Windows.Forms.TextBox
    Private WithEvents frm_previewBox As System.Windows.Forms.PictureBox
    Private WithEvents frm_convertingStatusBar As System.Windows.Forms.ProgressBar

End Class
