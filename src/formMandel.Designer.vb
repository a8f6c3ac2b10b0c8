<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formMandel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMandel))
        pbPlot = New PictureBox()
        butClear = New Button()
        butStart = New Button()
        Combo_Nn = New ComboBox()
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        Combo_Xmin = New ComboBox()
        Combo_Xmax = New ComboBox()
        Combo_Ymin = New ComboBox()
        Combo_Ymax = New ComboBox()
        Label6 = New Label()
        Combo_Iters = New ComboBox()
        Label7 = New Label()
        OpenFD = New OpenFileDialog()
        TxtMouse1 = New TextBox()
        TxtMouse2 = New TextBox()
        butSave = New Button()
        butOpen = New Button()
        SaveFD = New SaveFileDialog()
        butOrbit = New Button()
        ButEnlarge = New Button()
        Label8 = New Label()
        Label9 = New Label()
        combo_c1 = New ComboBox()
        Label10 = New Label()
        combo_c2 = New ComboBox()
        Label11 = New Label()
        TxtMouse3 = New TextBox()
        ButClearOrb = New Button()
        butJulia = New Button()
        TxtFilePath = New TextBox()
        butAnimate = New Button()
        butReset = New Button()
        TxtMouse4 = New TextBox()
        TxtAnim1 = New TextBox()
        TxtAnim2 = New TextBox()
        TestBox1 = New TextBox()
        ButAttract = New Button()
        LabYmin = New Label()
        LabYmid = New Label()
        LabYmax = New Label()
        Label12 = New Label()
        TextBox20 = New TextBox()
        but_help = New Button()
        txtOptions = New TextBox()
        butAbort = New Button()
        CType(pbPlot, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' pbPlot
        ' 
        pbPlot.BackColor = Color.Gray
        pbPlot.Cursor = Cursors.IBeam
        pbPlot.Image = CType(resources.GetObject("pbPlot.Image"), Image)
        pbPlot.Location = New Point(250, 0)
        pbPlot.Margin = New Padding(0)
        pbPlot.Name = "pbPlot"
        pbPlot.Size = New Size(1000, 1000)
        pbPlot.TabIndex = 0
        pbPlot.TabStop = False
        ' 
        ' butClear
        ' 
        butClear.Cursor = Cursors.Hand
        butClear.Location = New Point(179, 50)
        butClear.Name = "butClear"
        butClear.Size = New Size(64, 45)
        butClear.TabIndex = 3
        butClear.Text = "Clear"
        butClear.UseVisualStyleBackColor = True
        ' 
        ' butStart
        ' 
        butStart.Cursor = Cursors.Hand
        butStart.Font = New Font("Calibri", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butStart.Location = New Point(0, 103)
        butStart.Name = "butStart"
        butStart.Size = New Size(80, 45)
        butStart.TabIndex = 4
        butStart.Text = "MANDEL"
        butStart.UseVisualStyleBackColor = True
        ' 
        ' Combo_Nn
        ' 
        Combo_Nn.Cursor = Cursors.Hand
        Combo_Nn.DropDownStyle = ComboBoxStyle.Simple
        Combo_Nn.FormattingEnabled = True
        Combo_Nn.Location = New Point(80, 315)
        Combo_Nn.Name = "Combo_Nn"
        Combo_Nn.Size = New Size(64, 31)
        Combo_Nn.TabIndex = 8
        Combo_Nn.Text = "2"
        Combo_Nn.UseWaitCursor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(40, 315)
        Label1.Name = "Label1"
        Label1.Size = New Size(33, 23)
        Label1.TabIndex = 31
        Label1.Text = "n ="
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(10, 350)
        Label2.Name = "Label2"
        Label2.Size = New Size(63, 23)
        Label2.TabIndex = 132
        Label2.Text = "Xmin ="
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(10, 380)
        Label3.Name = "Label3"
        Label3.Size = New Size(66, 23)
        Label3.TabIndex = 33
        Label3.Text = "Xmax ="
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(10, 410)
        Label4.Name = "Label4"
        Label4.Size = New Size(62, 23)
        Label4.TabIndex = 3
        Label4.Text = "Ymin ="
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(10, 440)
        Label5.Name = "Label5"
        Label5.Size = New Size(65, 23)
        Label5.TabIndex = 35
        Label5.Text = "Ymax ="
        ' 
        ' Combo_Xmin
        ' 
        Combo_Xmin.Cursor = Cursors.Hand
        Combo_Xmin.DropDownStyle = ComboBoxStyle.Simple
        Combo_Xmin.FormattingEnabled = True
        Combo_Xmin.Location = New Point(80, 350)
        Combo_Xmin.Name = "Combo_Xmin"
        Combo_Xmin.Size = New Size(120, 25)
        Combo_Xmin.TabIndex = 9
        Combo_Xmin.Text = "-2"
        ' 
        ' Combo_Xmax
        ' 
        Combo_Xmax.Cursor = Cursors.Hand
        Combo_Xmax.DropDownStyle = ComboBoxStyle.Simple
        Combo_Xmax.FormattingEnabled = True
        Combo_Xmax.Location = New Point(80, 380)
        Combo_Xmax.Name = "Combo_Xmax"
        Combo_Xmax.Size = New Size(120, 25)
        Combo_Xmax.TabIndex = 10
        Combo_Xmax.Text = "1.2"
        ' 
        ' Combo_Ymin
        ' 
        Combo_Ymin.Cursor = Cursors.Hand
        Combo_Ymin.DropDownStyle = ComboBoxStyle.Simple
        Combo_Ymin.FormattingEnabled = True
        Combo_Ymin.Location = New Point(80, 410)
        Combo_Ymin.Name = "Combo_Ymin"
        Combo_Ymin.Size = New Size(120, 25)
        Combo_Ymin.TabIndex = 11
        Combo_Ymin.Text = "-1.6"
        ' 
        ' Combo_Ymax
        ' 
        Combo_Ymax.Cursor = Cursors.No
        Combo_Ymax.DropDownStyle = ComboBoxStyle.Simple
        Combo_Ymax.Enabled = False
        Combo_Ymax.FormattingEnabled = True
        Combo_Ymax.Items.AddRange(New Object() {"1.6"})
        Combo_Ymax.Location = New Point(80, 440)
        Combo_Ymax.Name = "Combo_Ymax"
        Combo_Ymax.Size = New Size(120, 25)
        Combo_Ymax.TabIndex = 12
        Combo_Ymax.TabStop = False
        Combo_Ymax.Text = "1.6"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(19, 483)
        Label6.Name = "Label6"
        Label6.Size = New Size(143, 23)
        Label6.TabIndex = 36
        Label6.Text = "No. of  Iterations"
        ' 
        ' Combo_Iters
        ' 
        Combo_Iters.Cursor = Cursors.Hand
        Combo_Iters.DropDownStyle = ComboBoxStyle.Simple
        Combo_Iters.FormattingEnabled = True
        Combo_Iters.Location = New Point(80, 510)
        Combo_Iters.Name = "Combo_Iters"
        Combo_Iters.Size = New Size(51, 31)
        Combo_Iters.TabIndex = 13
        Combo_Iters.Text = "400"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(26, 460)
        Label7.Name = "Label7"
        Label7.Size = New Size(0, 23)
        Label7.TabIndex = 21
        ' 
        ' OpenFD
        ' 
        OpenFD.FileName = "OpenFileDialog1"
        OpenFD.Filter = "Bitmaps|*.bmp"
        ' 
        ' TxtMouse1
        ' 
        TxtMouse1.Location = New Point(3, 923)
        TxtMouse1.Multiline = True
        TxtMouse1.Name = "TxtMouse1"
        TxtMouse1.Size = New Size(52, 32)
        TxtMouse1.TabIndex = 41
        TxtMouse1.Text = " "
        TxtMouse1.Visible = False
        ' 
        ' TxtMouse2
        ' 
        TxtMouse2.Location = New Point(61, 924)
        TxtMouse2.Multiline = True
        TxtMouse2.Name = "TxtMouse2"
        TxtMouse2.Size = New Size(70, 32)
        TxtMouse2.TabIndex = 42
        TxtMouse2.Visible = False
        ' 
        ' butSave
        ' 
        butSave.Cursor = Cursors.Hand
        butSave.Location = New Point(83, 50)
        butSave.Name = "butSave"
        butSave.Size = New Size(64, 45)
        butSave.TabIndex = 2
        butSave.Text = "Save"
        butSave.UseVisualStyleBackColor = True
        ' 
        ' butOpen
        ' 
        butOpen.Cursor = Cursors.Hand
        butOpen.ForeColor = SystemColors.ControlText
        butOpen.Location = New Point(1, 50)
        butOpen.Name = "butOpen"
        butOpen.Size = New Size(64, 45)
        butOpen.TabIndex = 1
        butOpen.Text = "Open"
        butOpen.UseVisualStyleBackColor = True
        ' 
        ' SaveFD
        ' 
        SaveFD.Filter = "Bitmaps|*.bmp"
        ' 
        ' butOrbit
        ' 
        butOrbit.Cursor = Cursors.Hand
        butOrbit.Location = New Point(183, 154)
        butOrbit.Name = "butOrbit"
        butOrbit.Size = New Size(64, 45)
        butOrbit.TabIndex = 5
        butOrbit.Text = "Orbit"
        butOrbit.UseVisualStyleBackColor = True
        ' 
        ' ButEnlarge
        ' 
        ButEnlarge.Cursor = Cursors.Hand
        ButEnlarge.Location = New Point(1, 154)
        ButEnlarge.Name = "ButEnlarge"
        ButEnlarge.Size = New Size(64, 45)
        ButEnlarge.TabIndex = 6
        ButEnlarge.Text = "Zoom"
        ButEnlarge.UseVisualStyleBackColor = True
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(81, 569)
        Label8.Name = "Label8"
        Label8.Size = New Size(102, 23)
        Label8.TabIndex = 37
        Label8.Text = "For orbiting"
        Label8.Visible = False
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(0, 605)
        Label9.Name = "Label9"
        Label9.Size = New Size(31, 23)
        Label9.TabIndex = 38
        Label9.Text = "c ="
        Label9.Visible = False
        ' 
        ' combo_c1
        ' 
        combo_c1.Cursor = Cursors.Hand
        combo_c1.DropDownStyle = ComboBoxStyle.Simple
        combo_c1.ForeColor = Color.DarkViolet
        combo_c1.FormattingEnabled = True
        combo_c1.Location = New Point(28, 604)
        combo_c1.Name = "combo_c1"
        combo_c1.Size = New Size(80, 27)
        combo_c1.TabIndex = 30
        combo_c1.Text = "waiting"
        combo_c1.Visible = False
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(110, 605)
        Label10.Name = "Label10"
        Label10.Size = New Size(19, 23)
        Label10.TabIndex = 39
        Label10.Text = "+"
        Label10.Visible = False
        ' 
        ' combo_c2
        ' 
        combo_c2.Cursor = Cursors.Hand
        combo_c2.DropDownStyle = ComboBoxStyle.Simple
        combo_c2.ForeColor = Color.DarkViolet
        combo_c2.FormattingEnabled = True
        combo_c2.Location = New Point(135, 604)
        combo_c2.Name = "combo_c2"
        combo_c2.Size = New Size(80, 27)
        combo_c2.TabIndex = 32
        combo_c2.Text = "waiting"
        combo_c2.Visible = False
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(221, 605)
        Label11.Name = "Label11"
        Label11.Size = New Size(15, 23)
        Label11.TabIndex = 40
        Label11.Text = "i"
        Label11.Visible = False
        ' 
        ' TxtMouse3
        ' 
        TxtMouse3.Location = New Point(135, 923)
        TxtMouse3.Name = "TxtMouse3"
        TxtMouse3.Size = New Size(57, 31)
        TxtMouse3.TabIndex = 35
        TxtMouse3.Visible = False
        ' 
        ' ButClearOrb
        ' 
        ButClearOrb.Cursor = Cursors.Hand
        ButClearOrb.Location = New Point(39, 637)
        ButClearOrb.Name = "ButClearOrb"
        ButClearOrb.Size = New Size(191, 33)
        ButClearOrb.TabIndex = 33
        ButClearOrb.Text = "Clear Orbits"
        ButClearOrb.UseVisualStyleBackColor = True
        ButClearOrb.Visible = False
        ' 
        ' butJulia
        ' 
        butJulia.Cursor = Cursors.Hand
        butJulia.Font = New Font("Calibri", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butJulia.Location = New Point(82, 103)
        butJulia.Name = "butJulia"
        butJulia.Size = New Size(80, 45)
        butJulia.TabIndex = 7
        butJulia.Text = "JULIA"
        butJulia.UseVisualStyleBackColor = True
        ' 
        ' TxtFilePath
        ' 
        TxtFilePath.Font = New Font("Calibri", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TxtFilePath.Location = New Point(2, 1)
        TxtFilePath.Name = "TxtFilePath"
        TxtFilePath.Size = New Size(246, 24)
        TxtFilePath.TabIndex = 133
        TxtFilePath.Text = "G:\My Drive\mandelbrot\images\"
        ' 
        ' butAnimate
        ' 
        butAnimate.Cursor = Cursors.Hand
        butAnimate.Location = New Point(67, 154)
        butAnimate.Name = "butAnimate"
        butAnimate.Size = New Size(106, 45)
        butAnimate.TabIndex = 34
        butAnimate.Text = "Animation"
        butAnimate.UseVisualStyleBackColor = True
        ' 
        ' butReset
        ' 
        butReset.BackColor = Color.Fuchsia
        butReset.Cursor = Cursors.Hand
        butReset.Font = New Font("Calibri", 18F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        butReset.Location = New Point(0, 243)
        butReset.Margin = New Padding(0)
        butReset.Name = "butReset"
        butReset.Size = New Size(248, 35)
        butReset.TabIndex = 134
        butReset.Text = "RESET"
        butReset.UseVisualStyleBackColor = False
        ' 
        ' TxtMouse4
        ' 
        TxtMouse4.Location = New Point(198, 924)
        TxtMouse4.Name = "TxtMouse4"
        TxtMouse4.Size = New Size(49, 31)
        TxtMouse4.TabIndex = 135
        TxtMouse4.Visible = False
        ' 
        ' TxtAnim1
        ' 
        TxtAnim1.Location = New Point(161, 965)
        TxtAnim1.Name = "TxtAnim1"
        TxtAnim1.Size = New Size(32, 31)
        TxtAnim1.TabIndex = 136
        TxtAnim1.Text = "1"
        TxtAnim1.Visible = False
        ' 
        ' TxtAnim2
        ' 
        TxtAnim2.Location = New Point(198, 965)
        TxtAnim2.Name = "TxtAnim2"
        TxtAnim2.Size = New Size(32, 31)
        TxtAnim2.TabIndex = 137
        TxtAnim2.Tag = ""
        TxtAnim2.Text = "1"
        TxtAnim2.Visible = False
        ' 
        ' TestBox1
        ' 
        TestBox1.BackColor = Color.White
        TestBox1.BorderStyle = BorderStyle.None
        TestBox1.Font = New Font("Calibri", 16F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TestBox1.Location = New Point(71, 965)
        TestBox1.Name = "TestBox1"
        TestBox1.Size = New Size(84, 27)
        TestBox1.TabIndex = 138
        TestBox1.Visible = False
        ' 
        ' ButAttract
        ' 
        ButAttract.Font = New Font("Calibri", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ButAttract.Location = New Point(168, 103)
        ButAttract.Name = "ButAttract"
        ButAttract.Size = New Size(80, 45)
        ButAttract.TabIndex = 140
        ButAttract.Text = "ATTRACT"
        ButAttract.UseVisualStyleBackColor = True
        ' 
        ' LabYmin
        ' 
        LabYmin.AutoSize = True
        LabYmin.Font = New Font("Calibri", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LabYmin.Location = New Point(1250, 0)
        LabYmin.Name = "LabYmin"
        LabYmin.Size = New Size(50, 17)
        LabYmin.TabIndex = 141
        LabYmin.Text = "y = -1.6"
        ' 
        ' LabYmid
        ' 
        LabYmid.AutoSize = True
        LabYmid.Font = New Font("Calibri", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LabYmid.Location = New Point(1250, 500)
        LabYmid.Name = "LabYmid"
        LabYmid.Size = New Size(35, 17)
        LabYmid.TabIndex = 142
        LabYmid.Text = "y = 0"
        ' 
        ' LabYmax
        ' 
        LabYmax.AutoSize = True
        LabYmax.Font = New Font("Calibri", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LabYmax.Location = New Point(1250, 980)
        LabYmax.Name = "LabYmax"
        LabYmax.Size = New Size(46, 17)
        LabYmax.TabIndex = 143
        LabYmax.Text = "y = 1.6"
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Font = New Font("Calibri", 18F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label12.Location = New Point(60, 280)
        Label12.Name = "Label12"
        Label12.Size = New Size(133, 29)
        Label12.TabIndex = 144
        Label12.Text = "z ---> z^n + c"
        ' 
        ' TextBox20
        ' 
        TextBox20.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(128))
        TextBox20.Font = New Font("Calibri", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TextBox20.Location = New Point(2, 24)
        TextBox20.Name = "TextBox20"
        TextBox20.Size = New Size(246, 24)
        TextBox20.TabIndex = 147
        TextBox20.Text = "Check/enter file path for images "
        ' 
        ' but_help
        ' 
        but_help.BackColor = Color.Lime
        but_help.Location = New Point(2, 780)
        but_help.Name = "but_help"
        but_help.Size = New Size(240, 36)
        but_help.TabIndex = 148
        but_help.Text = "HELP Instructions"
        but_help.UseVisualStyleBackColor = False
        ' 
        ' txtOptions
        ' 
        txtOptions.Location = New Point(6, 965)
        txtOptions.Name = "txtOptions"
        txtOptions.Size = New Size(59, 31)
        txtOptions.TabIndex = 149
        ' 
        ' butAbort
        ' 
        butAbort.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(128))
        butAbort.Location = New Point(3, 205)
        butAbort.Name = "butAbort"
        butAbort.Size = New Size(240, 35)
        butAbort.TabIndex = 150
        butAbort.Text = "ABORT"
        butAbort.UseVisualStyleBackColor = False
        ' 
        ' formMandel
        ' 
        AutoScaleDimensions = New SizeF(10F, 23F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        ClientSize = New Size(1344, 1001)
        Controls.Add(butAbort)
        Controls.Add(txtOptions)
        Controls.Add(but_help)
        Controls.Add(TextBox20)
        Controls.Add(Label12)
        Controls.Add(LabYmax)
        Controls.Add(LabYmid)
        Controls.Add(LabYmin)
        Controls.Add(ButAttract)
        Controls.Add(TestBox1)
        Controls.Add(TxtAnim2)
        Controls.Add(TxtAnim1)
        Controls.Add(TxtMouse4)
        Controls.Add(butReset)
        Controls.Add(butAnimate)
        Controls.Add(TxtFilePath)
        Controls.Add(butJulia)
        Controls.Add(ButClearOrb)
        Controls.Add(TxtMouse3)
        Controls.Add(Label11)
        Controls.Add(combo_c2)
        Controls.Add(Label10)
        Controls.Add(combo_c1)
        Controls.Add(Label9)
        Controls.Add(Label8)
        Controls.Add(ButEnlarge)
        Controls.Add(butOrbit)
        Controls.Add(butOpen)
        Controls.Add(butSave)
        Controls.Add(TxtMouse2)
        Controls.Add(TxtMouse1)
        Controls.Add(Label7)
        Controls.Add(Combo_Iters)
        Controls.Add(Label6)
        Controls.Add(Combo_Ymax)
        Controls.Add(Combo_Ymin)
        Controls.Add(Combo_Xmax)
        Controls.Add(Combo_Xmin)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(Combo_Nn)
        Controls.Add(butStart)
        Controls.Add(butClear)
        Controls.Add(pbPlot)
        Font = New Font("Calibri", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Margin = New Padding(4)
        Name = "formMandel"
        Text = "Mandelbrot Plus 2025"
        WindowState = FormWindowState.Maximized
        CType(pbPlot, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents pbPlot As PictureBox
    Friend WithEvents butClear As Button
    Friend WithEvents butStart As Button
    Friend WithEvents Combo_Nn As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Combo_Xmin As ComboBox
    Friend WithEvents Combo_Xmax As ComboBox
    Friend WithEvents Combo_Ymin As ComboBox
    Friend WithEvents Combo_Ymax As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Combo_Iters As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents OpenFD As OpenFileDialog
    Friend WithEvents TxtMouse1 As TextBox
    Friend WithEvents TxtMouse2 As TextBox
    Friend WithEvents butSave As Button
    Friend WithEvents butOpen As Button
    Friend WithEvents SaveFD As SaveFileDialog
    Friend WithEvents butOrbit As Button
    Friend WithEvents ButEnlarge As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents combo_c1 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents combo_c2 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtMouse3 As TextBox
    Friend WithEvents ButClearOrb As Button
    Friend WithEvents butJulia As Button
    Friend WithEvents TxtFilePath As TextBox
    Friend WithEvents butAnimate As Button
    Friend WithEvents butReset As Button
    Friend WithEvents TxtMouse4 As TextBox
    Friend WithEvents TxtAnim1 As TextBox
    Friend WithEvents TxtAnim2 As TextBox
    Friend WithEvents TestBox1 As TextBox
    Friend WithEvents ButAttract As Button
    Friend WithEvents LabYmin As Label
    Friend WithEvents LabYmid As Label
    Friend WithEvents LabYmax As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents but_help As Button
    Friend WithEvents txtOptions As TextBox
    Friend WithEvents butAbort As Button
End Class
