' Draws pictures of a square region of the plane onto a 1000-by-1000-pixel picture box, colouring
' each point with MandelColour, AttractColour or JuliaColour, and traces a clicked point's orbit
' step by step with FindNext. The region is set by the Xmin, Xmax and Ymin boxes. FnPlot and FnXY
' convert between plane values and pixels from whatever those boxes hold, and the TextChanged
' handlers keep Ymax equal to Ymin plus the x width. txtOptions holds the current kind ("man",
' "att", "jul" or "none"), which zooms and clicks read to decide what to redraw. A zoom needs
' ENLARGE, then MouseDown, MouseMove and MouseUp in that order, with the drag corners passed
' through the TxtMouse boxes. Long loops call DoEvents after each point and stop once the Abort
' button has set aborted.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

Imports System.Drawing.Imaging
Imports System.Threading

Public Class formMandel
    ''' <summary>
    ''' img is the form's saved picture: it is set from the box on load, on open, on ORBIT and at
    ''' the start of a zoom drag, and put back by the orbit clear; ClearScreen and drawaxes paint
    ''' into it.
    ''' </summary>
    Dim img, imgjul As Image
    Dim myBitmap As Bitmap
    Dim mypbPlot As Graphics
    ''' <summary>
    ''' True only during a zoom drag, from MouseDown until MouseUp.
    ''' </summary>
    Dim mouseisdown As Boolean = False
    ''' <summary>
    ''' True after a zoom redraw and cleared when PlotGraph or drawjulia starts; while True, clicks
    ''' do not choose a new c and JULIA redraws with the c already in the boxes.
    ''' </summary>
    Dim enlarged As Boolean = False
    ''' <summary>
    ''' Set by ENLARGE; drags act only while it is True, and clicks are ignored meanwhile.
    ''' </summary>
    Dim zooming As Boolean = False
    ''' <summary>
    ''' Set by ORBIT so the next click traces an orbit instead of starting a Julia drawing; cleared
    ''' when a trace runs to its end.
    ''' </summary>
    Dim orbiting As Boolean = False
    Dim clicked As Boolean = False
    Dim filetype As String
    Dim palSize As Short = 7
    ''' <summary>
    ''' Animation frame names in slots 1 to 37, each the kind followed by the Nn value, matching the
    ''' layout butOpen reads.
    ''' </summary>
    Dim filename(0 To 40) As String
    Dim pen1 As Pen
    Dim selsquare As Rectangle
    Dim mandeldot As Graphics
    ''' <summary>
    ''' Set by the Abort button and checked after each DoEvents by the drawing, orbit and animation
    ''' loops, which clear it before returning.
    ''' </summary>
    Dim aborted As Boolean = False
    Dim decision As Boolean

    Public Sub New()
        InitializeComponent()
        AddHandler pbPlot.MouseUp, AddressOf pbPlot_MouseUp
    End Sub

    Public Sub formMandel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The box must start with an image, because ClearScreen and drawaxes draw into img.
        img = pbPlot.Image
    End Sub

    Private Sub ClearScreen()
        ' Both the saved picture and the visible box are greyed, since the drawing routines paint
        ' both.
        Dim myGr As Graphics = Graphics.FromImage(img)
        Dim myGrEn As Graphics = pbPlot.CreateGraphics()
        myGr.FillRectangle(Brushes.Gray, 0, 0, 1000, 1000)
        myGrEn.FillRectangle(Brushes.Gray, 0, 0, 1000, 1000)
    End Sub
    Private Sub AxesUpdate()
        Dim ymid As Single
        LabYmax.Text = "y = " & Combo_Ymax.Text
        LabYmin.Text = "y = " & Combo_Ymin.Text
        ' The middle label is the y of the centre row; for -1.6 and 1.6 it is 0, which Str gives
        ' as " 0" and FnAddZero trims to "0".
        ymid = (Val(Combo_Ymin.Text) + Val(Combo_Ymax.Text)) / 2
        LabYmid.Text = "y = " & FnAddZero(Str(Math.Round(ymid, 6)))
    End Sub
    Private Sub ResetCombos()
        ' Defaults put x from -2 to 1.2 and y from -1.6 to 1.6, both 3.2 wide; Ymin is set last,
        ' so its handler recomputes Ymax as -1.6 + 1.2 + 2 = 1.6.
        Combo_Nn.Text = "2"
        Combo_Iters.Text = "400"
        Combo_Xmax.Text = "1.2"
        Combo_Xmin.Text = "-2"
        Combo_Ymax.Text = "1.6"
        Combo_Ymin.Text = "-1.6"
    End Sub
    Private Sub ClearLabels()
        Label8.Visible = False
        Label9.Visible = False
        Label10.Visible = False
        Label11.Visible = False
        combo_c1.Visible = False
        combo_c2.Visible = False
        ButClearOrb.Visible = False
    End Sub
    Private Sub butsDisable()
        ' Abort is not in this list, so it stays usable while a drawing yields to DoEvents;
        ' butsEnable undoes this.
        butClear.Enabled = False
        butOpen.Enabled = False
        butSave.Enabled = False
        butStart.Enabled = False
        butJulia.Enabled = False
        ButAttract.Enabled = False
        ButEnlarge.Enabled = False
        butOrbit.Enabled = False
        butAnimate.Enabled = False
        butReset.Enabled = False
        but_help.Enabled = False

    End Sub
    Private Sub butsEnable()
        butClear.Enabled = True
        butOpen.Enabled = True
        butSave.Enabled = True
        butStart.Enabled = True
        butJulia.Enabled = True
        ButAttract.Enabled = True
        ButEnlarge.Enabled = True
        butOrbit.Enabled = True
        butAnimate.Enabled = True
        butReset.Enabled = True
        but_help.Enabled = True
    End Sub
    ''' <summary>
    ''' Maps a plane coordinate to a pixel, with axis 1 for x and 2 for y; any other axis falls
    ''' through with no value. For x from -2 to 1.2, X = 0 gives (0 + 2) / 3.2 * 1000 = 625. Pixel y
    ''' grows downward, so Ymin lands on the top row.
    ''' </summary>
    Private Function FnPlot(ByVal X As Single, ByVal Y As Single, ByVal axis As Short)
        Dim xmin, xmax, ymin, ymax, Pg_x, Pg_y As Single

        ' Bounds are reread on every call, so the mapping follows the region currently in the
        ' boxes.
        xmax = Val(Combo_Xmax.Text)
        xmin = Val(Combo_Xmin.Text)
        ymax = Val(Combo_Ymax.Text)
        ymin = Val(Combo_Ymin.Text)

        Select Case axis
            Case 1
                Pg_x = (X - xmin) / (xmax - xmin) * 1000
                Return Pg_x
            Case 2
                Pg_y = (Y - ymin) / (ymax - ymin) * 1000
                Return Pg_y
        End Select

    End Function
    ''' <summary>
    ''' Inverse of FnPlot: turns a pixel back into a plane value, axis 1 for x and 2 for y, with any
    ''' other axis giving no value. For x from -2 to 1.2, pixel 625 gives -2 + 625 * 3.2 / 1000 = 0,
    ''' and pixel row 0 gives Ymin.
    ''' </summary>
    Private Function FnXY(ByVal X As Single, ByVal Y As Single, ByVal axis As Short)
        Dim xmin, xmax, ymin, ymax, val_x, val_y As Single

        xmax = Val(Combo_Xmax.Text)
        xmin = Val(Combo_Xmin.Text)
        ymax = Val(Combo_Ymax.Text)
        ymin = Val(Combo_Ymin.Text)

        Select Case axis
            Case 1
                val_x = xmin + X * (xmax - xmin) / 1000
                Return val_x
            Case 2
                val_y = ymin + Y * (ymax - ymin) / 1000
                Return val_y
        End Select

    End Function
    ''' <summary>
    ''' Tidies text from Str, which puts a space before non-negative numbers and no zero before the
    ''' point: " .5" becomes "0.5" and "-.25" becomes "-0.25"; text under two characters, or
    ''' starting with a digit, is only trimmed.
    ''' </summary>
    Private Function FnAddZero(numstring As String)
        numstring = Trim(numstring)
        If numstring.Length < 2 Then
            Return numstring
        ElseIf numstring.Substring(0, 2) = "-." Then
            Return "-0" & numstring.Substring(1)
        ElseIf numstring.Substring(0, 1) = "." Then
            Return "0" & numstring
        Else
            Return numstring
        End If
    End Function
    Public Sub PlotGraph(choice As String)
        ' This local img shadows the form's; points go into the box's own image through gr and
        ' onto the screen through myGr, so progress shows as it is drawn.
        Dim img As Image = pbPlot.Image
        Dim gr As Graphics = Graphics.FromImage(img)
        Dim Xmin, Xmax, Ymin, Ymax, incX, incY As Single
        Dim n As Single
        Dim N_iters As Short
        Dim X, Y As Single
        Dim Pg_x, Pg_y As Short
        Dim col As Color
        Dim myPen As New Pen(Color.White, 1)
        Dim myGr As Graphics

        ' A new full drawing ends the enlarged state; MouseUp sets it again after a zoom redraw.
        enlarged = False
        Try
            butsDisable()
            ClearLabels()

            ''Prepare to write to screen
            myBitmap = New Bitmap(pbPlot.Width, pbPlot.Height)
            mypbPlot = Graphics.FromImage(myBitmap)
            myGr = pbPlot.CreateGraphics()

            n = Val(Combo_Nn.Text)
            Xmin = Val(Combo_Xmin.Text)
            Xmax = Val(Combo_Xmax.Text)
            ' Needed because equal bounds give a zero step, and the loop over X would never
            ' advance.
            If Xmin >= Xmax Then
                MessageBox.Show("Re-enter X values" & vbNewLine & "(Xmax must be GREATER than Xmin)", "CAUTION!!",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                butsEnable()
                Return
            End If
            Ymin = Val(Combo_Ymin.Text)
            Ymax = Val(Combo_Ymax.Text)
            ' A value above 32767 overflows Short, and the Catch below then shows the error and ends
            ' the plot.
            N_iters = Val(Combo_Iters.Text)

            ' There are 1000 steps per axis, one per pixel: for the default x range the step is
            ' 3.2 / 1000 = 0.0032.
            incX = (Xmax - Xmin) / 1000
            incY = (Ymax - Ymin) / 1000
            ' Columns are outer and rows inner, so each column fills top to bottom as Y and the
            ' pixel row grow together.
            For X = Xmin To Xmax Step incX
                For Y = Ymin To Ymax Step incY
                    Pg_x = FnPlot(X, Y, 1)
                    Pg_y = FnPlot(X, Y, 2)
                    ' Only "man" and "att" choose a colour per point; each point gets a new pen
                    ' and the previous one is disposed.
                    If choice = "man" Then
                        col = MandelColour(n, X, Y, N_iters)
                        myPen.Dispose()
                        myPen = New Pen(col, 1)
                    End If
                    If choice = "att" Then
                        col = AttractColour(n, X, Y, Xmax, Xmin, N_iters)
                        myPen.Dispose()
                        myPen = New Pen(col, 1)
                    End If
                    ' Each point becomes a line one pixel long, drawn into the image and on the
                    ' screen.
                    gr.DrawLine(myPen, Pg_x, Pg_y, Pg_x, Pg_y + 1)
                    myGr.DrawLine(myPen, Pg_x, Pg_y, Pg_x, Pg_y + 1)
                    ' DoEvents lets an Abort click run inside the loop; the flag is cleared on
                    ' exit so the next drawing starts unaborted.
                    My.Application.DoEvents()

                    If aborted = True Then
                        aborted = False
                        butsEnable()
                        Exit Sub
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            butsEnable()
            Exit Sub
        End Try

        ' Done runs only when the loops finish; the abort and error paths return before it.
        Done()
        butsEnable()
        img = pbPlot.Image
    End Sub
    ''' <summary>
    ''' Draws a Julia picture over the given bounds, with c taken from the c1 and c2 boxes, using
    ''' the same column-by-column order and pixel mapping as PlotGraph.
    ''' </summary>
    Public Sub drawjulia(Xx1, Xx2, Yy1, Yy2)
        Dim img As Image = pbPlot.Image
        Dim gr As Graphics = Graphics.FromImage(img)
        myBitmap = New Bitmap(pbPlot.Width, pbPlot.Height)
        mypbPlot = Graphics.FromImage(myBitmap)
        mandeldot = pbPlot.CreateGraphics()

        Dim X, Y As Object
        Dim n As Single
        Dim N_iters As Short
        Dim Pg_x, Pg_y As Single
        Dim c1, c2 As Single
        Dim myCol As Color
        Dim myPen As Pen
        n = Val(Combo_Nn.Text)
        c1 = Val(combo_c1.Text)
        c2 = Val(combo_c2.Text)
        N_iters = Val(Combo_Iters.Text)
        enlarged = False

        ' The saved picture and the screen are greyed first; points then go into the box's image
        ' and onto the screen.
        ClearScreen()
        For X = Xx1 To Xx2 Step (Xx2 - Xx1) / 1000
            For Y = Yy1 To Yy2 Step (Yy2 - Yy1) / 1000
                'Convert to video coords first
                Pg_x = FnPlot(X, Y, 1)
                Pg_y = FnPlot(X, Y, 2)
                myCol = JuliaColour(n, X, Y, c1, c2, N_iters)
                myPen = New Pen(myCol, 1)
                gr.DrawLine(myPen, Pg_x, Pg_y, Pg_x, Pg_y + 1)
                mandeldot.DrawLine(myPen, Pg_x, Pg_y, Pg_x, Pg_y + 1)
                myPen.Dispose()
                My.Application.DoEvents()
                If aborted = True Then
                    aborted = False
                    butsEnable()
                    ' On abort the c boxes go back to the waiting state, so a later click chooses
                    ' a new c.
                    combo_c1.Text = "waiting"
                    combo_c1.ForeColor = Color.DarkViolet
                    combo_c2.Text = "waiting"
                    combo_c2.ForeColor = Color.DarkViolet
                    pbPlot.Image = img
                    Exit Sub
                End If
            Next
        Next
        Done()
        img = pbPlot.Image
        butsEnable()
    End Sub

    Public Sub butOpen_Click(sender As Object, e As EventArgs) Handles butOpen.Click
        ClearLabels()

        ' Opens in the last used folder, which both open and save update.
        OpenFD.InitialDirectory = TxtFilePath.Text
        If OpenFD.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            Dim filein As String = OpenFD.FileName
            Try
                ' Read through memory, so the file is not held open and can be saved over.
                pbPlot.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(filein)))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' Names end with the kind and the Nn value before ".bmp": for "man2.00.bmp" the four
            ' characters before the extension give "2.00", and the three before those give "man".
            Combo_Nn.Text = filein.Substring(filein.Length - 8, 4)
            filetype = filein.Substring(filein.Length - 11, 3)
            If filetype <> "man" And filetype <> "att" And filetype <> "jul" Then
                MessageBox.Show("Not a usable file." & vbNewLine &
                              "Click on RESET and try again", "Files",
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Keeps the folder with its trailing separator, so file names can be appended to
                ' it directly, as the animation does.
                TxtFilePath.Text = filein.Substring(0, LastOccurence(filein, IO.Path.DirectorySeparatorChar) + 1)
                txtOptions.Text = filetype
                img = pbPlot.Image
            End If
        End If
    End Sub
    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        SaveFD.InitialDirectory = TxtFilePath.Text
        If SaveFD.ShowDialog = DialogResult.Cancel Then
            TestBox1.Text = "cancelled"
            Exit Sub
        Else
            Dim fileout As String = SaveFD.FileName
            Try
                ' Written as BMP whatever extension is chosen; the animation loads its frames by
                ' ".bmp" names.
                pbPlot.Image.Save(fileout, ImageFormat.Bmp)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            TxtFilePath.Text = fileout.Substring(0, LastOccurence(fileout, IO.Path.DirectorySeparatorChar) + 1)
        End If
    End Sub
    Private Sub butClear_Click(sender As Object, e As EventArgs) Handles butClear.Click
        ClearScreen()
    End Sub
    Private Sub butStart_Click(sender As Object, e As EventArgs) Handles butStart.Click
        ' The kind is recorded before drawing so that a later zoom redraws the same kind.
        txtOptions.Text = "man"
        PlotGraph("man")
        ClearLabels()
        ButClearOrb.Visible = False
    End Sub
    Public Sub butJulia_Click(sender As Object, e As EventArgs) Handles butJulia.Click
        'Draw Julia Sets
        Label8.Visible = True
        Label9.Visible = True
        Label10.Visible = True
        Label11.Visible = True
        combo_c1.Visible = True
        combo_c2.Visible = True
        ButClearOrb.Visible = False
        Label8.Text = "Julia Sets"
        txtOptions.Text = "jul"
        pbPlot.Cursor = Cursors.Arrow
        ' Shows the enlarged flag as True or False.
        TestBox1.Text = enlarged
        ' txtOptions was just set to "jul", so the prompt depends only on enlarged: before any
        ' zoom the user is asked to click, and the click then starts the drawing in
        ' pbPlot_MouseClick.
        If enlarged = False Or txtOptions.Text <> "jul" Then
            decision = MessageBox.Show("CLICK on SCREEN to choose value of c", "Julia Sets",
                  MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            If decision = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' After a zoom the region is already set, so the picture is redrawn over it with the c
        ' still in the boxes.
        If enlarged = True And txtOptions.Text = "jul" Then
            drawjulia(Val(Combo_Xmin.Text), Val(Combo_Xmax.Text),
                       Val(Combo_Ymin.Text), Val(Combo_Ymax.Text))
        End If
    End Sub
    Private Sub butOrbit_Click(sender As Object, e As EventArgs) Handles butOrbit.Click
        'Plot orbits
        Label8.Visible = True
        Label9.Visible = True
        Label10.Visible = True
        Label11.Visible = True
        combo_c1.Visible = True
        combo_c2.Visible = True
        ButClearOrb.Visible = True
        Label8.Text = "For orbiting"
        ' Makes the next click on the picture trace an orbit instead of drawing a Julia picture.
        orbiting = True
        combo_c1.Text = "waiting"
        combo_c2.Text = "waiting"
        pbPlot.Cursor = Cursors.Arrow
        ' Keeps the picture as it is now, for But_ClearOrb_Click to put back after orbit marks.
        img = pbPlot.Image
        MessageBox.Show("CLICK on SCREEN to select value of c for orbiting", "Orbits",
                  MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub But_Attract_Click(sender As Object, e As EventArgs) Handles ButAttract.Click
        txtOptions.Text = "att"
        PlotGraph("att")
        ClearLabels()
        ButClearOrb.Visible = False
    End Sub
    Private Sub ButEnlarge_Click(sender As Object, e As EventArgs) Handles ButEnlarge.Click
        ' Drags act only while zooming is True; MouseUp clears it.
        zooming = True
        pbPlot.Cursor = Cursors.Cross
        MessageBox.Show("Drag out square to be enlarged" & vbNewLine &
                        "starting at TOP LEFT", "Zoom",
                     MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Public Sub But_ClearOrb_Click(sender As Object, e As EventArgs) Handles ButClearOrb.Click
        ' Resets the c boxes to the waiting state and puts the picture saved by ORBIT back in the
        ' box; an aborted orbit also runs this through PerformClick.
        combo_c1.ForeColor = Color.DarkViolet
        combo_c2.ForeColor = Color.DarkViolet
        combo_c1.Text = "waiting"
        combo_c2.Text = "waiting"
        pbPlot.Image = img
    End Sub
    Private Sub Combo_Nn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Nn.SelectedIndexChanged
        Dim n As Single
        n = Val(Combo_Nn.Text)
        MessageBox.Show("Nn = " & Str(n))
    End Sub

    Public Sub pbPlot_MouseClick(sender As Object, e As MouseEventArgs) Handles pbPlot.MouseClick
        ' During a zoom, a click is not a choice of c.
        If zooming Then Exit Sub
        mouseisdown = False
        Dim X1, Y1 As Single
        Dim img As Image = pbPlot.Image

        ''Prepare to write to screen
        myBitmap = New Bitmap(pbPlot.Width, pbPlot.Height)
        mypbPlot = Graphics.FromImage(myBitmap)
        Dim mypbScr As Graphics

        Dim xmin, xmax, ymin, ymax, value_x, value_y As Single
        Dim n As Single
        Dim N_iters As Short

        Dim myPen As Pen

        'Prepare to draw on screen
        mypbScr = pbPlot.CreateGraphics()

        n = Val(Combo_Nn.Text)
        xmin = Val(Combo_Xmin.Text)
        xmax = Val(Combo_Xmax.Text)
        ymin = Val(Combo_Ymin.Text)
        ymax = Val(Combo_Ymax.Text)
        N_iters = Val(Combo_Iters.Text)

        ''Get user's choice of c
        If enlarged = False Then
            X1 = e.X
            Y1 = e.Y
            value_x = xmin + X1 * (xmax - xmin) / 1000
            value_y = ymin + Y1 * (ymax - ymin) / 1000
            ActiveControl = combo_c1
            combo_c1.ForeColor = Color.Black
            ' Rounded to five places with a leading zero; the black text replaces the violet
            ' waiting state.
            combo_c1.Text = FnAddZero(Str(Math.Round(value_x, 5)))
            ActiveControl = combo_c2
            combo_c2.ForeColor = Color.Black
            combo_c2.Text = FnAddZero(Str(Math.Round(value_y, 5)))
            ActiveControl = pbPlot
        End If

        If orbiting = True Then
            Dim g1 As Graphics = Graphics.FromImage(img)
            ' MessageBox returns a DialogResult, compared here with MsgBoxResult; the two enums
            ' use the same numbers for Yes, No, OK and Cancel.
            Dim decision As Object = MessageBox.Show("Do you want to show LINES" &
                        " as well as DOTS?", "ORBITTING",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Dim lines As Boolean
            Dim N_pic As Short = 0
            Dim x0, y0, r0, ang As Single
            Dim x_pic As Single = 0
            Dim y_pic As Single = 0
            Dim r_next As Single = 0
            Dim ang_next As Single = 0
            If decision = MsgBoxResult.Yes Then
                lines = True
            Else
                lines = False
            End If

            ' The orbit starts at c itself, shown as a filled dot, with a ring at the origin.
            x0 = value_x
            y0 = value_y
            ' Polar form of the start point. Atan2 of |y0| and x0 gives 0 to pi, also at the origin,
            ' and the sign of y0 extends the angle to -pi to pi.
            r0 = Math.Sqrt(x0 * x0 + y0 * y0)
            ang = Math.Atan2(Math.Abs(y0), x0)
            If y0 < 0 Then
                ang = -ang
            End If

            'Draw origin on screen
            myPen = New Pen(Color.Black, 1)
            mypbScr.DrawEllipse(myPen, FnPlot(0, 0, 1) - 2, FnPlot(0, 0, 2) - 2, 5, 5)
            ' Marks are 5-pixel dots whose box starts two pixels left of and above the mapped
            ' point; they are drawn only on the screen, not into the image.
            selsquare = New Rectangle(FnPlot(value_x, value_y, 1) - 2, FnPlot(value_x, value_y, 2) - 2, 5, 5)
            mypbScr.FillEllipse(Brushes.Black, selsquare)
            If lines Then
                mypbScr.DrawLine(myPen, FnPlot(0, 0, 1), FnPlot(0, 0, 2),
                                    FnPlot(value_x, value_y, 1), FnPlot(value_x, value_y, 2))
            End If

            'Allow time for user to read message
            Thread.Sleep(750)
            ' Runs until the point reaches the circle of radius 2 (x² + y² reaches 4) or N_iters
            ' steps are done.
            Do While (x0 * x0 + y0 * y0 < 4 And N_pic < N_iters)
                N_pic += 1
                ' All four FindNext calls get the same current polar point and c, selecting the
                ' next x, y, radius and angle; r0 and ang change only after all four, so this
                ' order matters.
                x_pic = FindNext(r0, ang, value_x, value_y, n, 1)
                y_pic = FindNext(r0, ang, value_x, value_y, n, 2)
                r_next = FindNext(r0, ang, value_x, value_y, n, 3)
                ang_next = FindNext(r0, ang, value_x, value_y, n, 4)
                r0 = r_next
                ang = ang_next
                selsquare = New Rectangle(FnPlot(x_pic, y_pic, 1) - 2, FnPlot(x_pic, y_pic, 2) - 2, 5, 5)
                ' A fresh screen Graphics is made for each step and the old one disposed.
                mypbScr.Dispose()
                mypbScr = pbPlot.CreateGraphics()
                'Draw on screen
                If lines Then
                    ' With lines on, each step joins the previous point (x0, y0) to the new one
                    ' before x0 and y0 advance.
                    mypbScr.DrawLine(myPen, FnPlot(x0, y0, 1), FnPlot(x0, y0, 2),
                                        FnPlot(x_pic, y_pic, 1), FnPlot(x_pic, y_pic, 2))
                End If
                mypbScr.FillEllipse(Brushes.Black, selsquare)

                x0 = x_pic
                y0 = y_pic
                ' N_pic is 1 to 14 here only for the first fourteen steps, so just those pause 750
                ' ms each; later steps run at full speed.
                If N_pic < 15 Then Thread.Sleep(750)
                My.Application.DoEvents()
                If aborted = True Then
                    aborted = False
                    butsEnable()
                    ButClearOrb.PerformClick()
                    Exit Sub
                End If
            Loop
            ' Divergence is reported with its step count; otherwise the orbit stayed inside for
            ' all N_iters steps.
            If x0 * x0 + y0 * y0 > 4 Then
                Interrupt("Sequence diverges" & vbNewLine &
                "after " & Str(N_pic) & " iterations!")
                orbiting = False
                Exit Sub
            Else
                Done()
                orbiting = False
            End If
        Else
            ' Without orbiting, a click starts a Julia drawing only when the current kind is
            ' "jul".
            If txtOptions.Text = "jul" Then
                Dim g1 As Graphics = Graphics.FromImage(img)
                Dim decision As Object = MessageBox.Show("Confirm value of c for Julia", "Julia",
                                               MessageBoxButtons.OKCancel,
                                               MessageBoxIcon.Warning)
                If decision = MsgBoxResult.Cancel Then
                    mouseisdown = False
                    combo_c1.Text = "waiting"
                    combo_c1.ForeColor = Color.DarkViolet
                    combo_c2.Text = "waiting"
                    combo_c2.ForeColor = Color.DarkViolet
                    Exit Sub
                Else
                    ' The screen is greyed and the buttons locked before drawing; drawjulia turns
                    ' the buttons back on when it ends or is aborted.
                    ClearScreen()
                    butsDisable()
                    If xmin >= xmax Then
                        MessageBox.Show("Re-enter X values" & vbNewLine & "(Xmax must be GREATER than Xmin)",
                        "CAUTION!!",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                        butsEnable()
                        Exit Sub
                    End If
                    ' Covers the whole current region, with c from the boxes this click just
                    ' filled.
                    drawjulia(xmin, xmax, ymin, ymax)

                End If
            End If
        End If
    End Sub
    Public Sub pbPlot_MouseDown(sender As Object, e As MouseEventArgs) Handles pbPlot.MouseDown
        If zooming = False Then Exit Sub
        mouseisdown = True
        ' Saves the picture before any square is drawn, so each move can start again from it.
        img = pbPlot.Image
        TestBox1.Text = enlarged

        ' The drag's top-left corner is held in TxtMouse1 and TxtMouse2 for MouseMove and MouseUp.
        TxtMouse1.Text = e.X.ToString
        TxtMouse2.Text = e.Y.ToString
    End Sub

    Public Sub pbPlot_MouseMove(sender As Object, e As MouseEventArgs) Handles pbPlot.MouseMove
        If zooming = False Then Exit Sub
        If mouseisdown = False Then Exit Sub
        mouseisdown = True
        Dim delta As Short
        Dim mypbSq As Graphics

        ' Only the horizontal drag counts, and the same delta sets width and height, so the
        ' selection is a square. A press at (100, 200) and x now 350 give delta 250 and a square
        ' reaching (350, 450).
        delta = e.X - Val(TxtMouse1.Text)

        ' The saved picture is put back before the new square outline is drawn on the screen.
        If mouseisdown Then pbPlot.Image = img
        ' The opposite corner goes to TxtMouse3 and TxtMouse4 for MouseUp.
        TxtMouse3.Text = Str(Val(TxtMouse1.Text) + delta)
        TxtMouse4.Text = Str(Val(TxtMouse2.Text) + delta)
        selsquare = New Rectangle(Val(TxtMouse1.Text), Val(TxtMouse2.Text), delta, delta)
        mypbSq = pbPlot.CreateGraphics()
        pen1 = New Pen(Color.Gray, 2)
        mypbSq.DrawRectangle(pen1, selsquare)
    End Sub
    ''' <summary>
    ''' Ends a zoom: the dragged square, from TxtMouse1 and TxtMouse2 to TxtMouse3 and TxtMouse4,
    ''' becomes the new region, and the picture of the current kind is drawn over it.
    ''' </summary>
    Public Sub pbPlot_MouseUp(sender As Object, e As MouseEventArgs)
        If zooming = False Then Exit Sub
        If mouseisdown = False Then Exit Sub
        ' For the default region and a square from (100, 200) to (350, 450): Xmin = -2 + 100 *
        ' 0.0032 = -1.68, Ymin = -1.6 + 200 * 0.0032 = -0.96, Xmax = -2 + 350 * 0.0032 = -0.88,
        ' and Ymax becomes -0.96 + 0.8 = -0.16, the y of row 450.
        Dim newXmin, newXmax, newYmin As Single

        ' FnXY reads the boxes, so all three are found before any box changes.
        newXmin = FnXY(Val(TxtMouse1.Text), Val(TxtMouse2.Text), 1)
        newYmin = FnXY(Val(TxtMouse1.Text), Val(TxtMouse2.Text), 2)
        newXmax = FnXY(Val(TxtMouse3.Text), Val(TxtMouse4.Text), 1)
        ' Ymax follows through the TextChanged handlers.
        Combo_Xmin.Text = FnAddZero(Str(Math.Round(newXmin, 6)))
        Combo_Xmax.Text = FnAddZero(Str(Math.Round(newXmax, 6)))
        ' Ymin is set last, so the Ymax its handler computes uses all three new values.
        Combo_Ymin.Text = FnAddZero(Str(Math.Round(newYmin, 6)))
        zooming = False
        mouseisdown = False

        ' The current kind decides what is redrawn; after RESET the kind is "none" and nothing is.
        If txtOptions.Text = "man" Or txtOptions.Text = "att" Then
            PlotGraph(txtOptions.Text)
        ElseIf txtOptions.Text = "jul" Then
            drawjulia(Val(Combo_Xmin.Text), Val(Combo_Xmax.Text),
                       Val(Combo_Ymin.Text), Val(Combo_Ymax.Text))
        End If
        ' The drawings clear this flag, so it is set after them: JULIA and a click on the picture
        ' then keep c for the enlarged view.
        enlarged = True
    End Sub
    Private Sub but_Animate_Click(sender As Object, e As EventArgs) Handles butAnimate.Click
        ' This local img is the picture shown before the animation; frames replace the box's
        ' image.
        Dim img As Image = pbPlot.Image
        Dim gr As Graphics = Graphics.FromImage(img)
        Dim NowIndex, inc As Short
        NowIndex = 1
        inc = 1

        Dim fromfile As String = TxtFilePath.Text
        ''Prepare to write to screen
        myBitmap = New Bitmap(pbPlot.Width, pbPlot.Height)
        mypbPlot = Graphics.FromImage(myBitmap)

        filename(0) = "blank"
        filename(1) = "man1.00"
        filename(2) = "man1.10"
        filename(3) = "man1.20"
        filename(4) = "man1.30"
        filename(5) = "man1.40"
        filename(6) = "man1.50"
        filename(7) = "man1.60"
        filename(8) = "man1.70"
        filename(9) = "man1.80"
        filename(10) = "man1.90"
        filename(11) = "man1.95"
        filename(12) = "man1.96"
        filename(13) = "man1.97"
        filename(14) = "man1.98"
        filename(15) = "man1.99"
        filename(16) = "man2.00"
        filename(17) = "man2.01"
        filename(18) = "man2.02"
        filename(19) = "man2.03"
        filename(20) = "man2.04"
        filename(21) = "man2.05"
        filename(22) = "man2.10"
        filename(23) = "man2.20"
        filename(24) = "man2.30"
        filename(25) = "man2.50"
        filename(26) = "man2.60"
        filename(27) = "man2.70"
        filename(28) = "man2.80"
        filename(29) = "man2.90"
        filename(30) = "man3.00"
        filename(31) = "man4.00"
        filename(32) = "man5.00"
        filename(33) = "man6.00"
        filename(34) = "man7.00"
        filename(35) = "man8.00"
        filename(36) = "man9.00"
        filename(37) = "man10.0"
        MessageBox.Show("To stop Animation" & vbNewLine &
                        "you need to" & vbNewLine &
                        "CLICK on ABORT", "Animation",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Each pass shows one frame, then moves the index by the step, turning back at 1 and 37.
        Do While aborted = False
            ' Index and step are read from and written back to TxtAnim1 and TxtAnim2, so a new run
            ' continues where the last one stopped.
            NowIndex = Val(TxtAnim1.Text)
            inc = Val(TxtAnim2.Text)

            ' The Nn box shows the value from the frame name, e.g. "man1.95" gives "1.95".
            Combo_Nn.Text = filename(NowIndex).Substring(3)
            ' Frames come from the last used folder, whose text ends with a separator, and are
            ' named like the saved files: kind, Nn value, ".bmp".
            Dim filein As String = fromfile & filename(NowIndex) & ".bmp"
            Dim lastframe As Image = pbPlot.Image
            pbPlot.Image = Image.FromFile(filein)
            ' Frees each frame once the next one shows; the picture from before the animation and
            ' the one kept in the form's img stay.
            If lastframe IsNot img And lastframe IsNot Me.img Then lastframe.Dispose()
            NowIndex = NowIndex + inc
            ' At either end the step flips: from 36 with step 1 the index reaches 37 and the step
            ' becomes -1, so frame 37 shows once and then 36 follows.
            If NowIndex = 1 Or NowIndex = 37 Then
                inc = -inc
            End If
            TxtAnim1.Text = Str(NowIndex)
            TxtAnim2.Text = Str(inc)
            ' Cleared just before DoEvents, so the loop stops on an Abort click handled by this
            ' DoEvents, including one queued during the previous sleep.
            aborted = False
            My.Application.DoEvents()
            If aborted Then
                butsEnable()
                aborted = False
                Exit Sub
            End If
            ' 200 ms between frames.
            Thread.Sleep(200)
        Loop
    End Sub
    Private Sub drawaxes()
        'Draw axes
        Dim myGr As Graphics = Graphics.FromImage(img)
        Dim myGrEn As Graphics = pbPlot.CreateGraphics()
        Dim myPenAx As New Pen(Color.Black, 1)
        ' Pixel positions fit the default region: y = 0 is row (0 + 1.6) / 3.2 * 1000 = 500, and x
        ' = 0 is column 625.
        myGr.DrawLine(myPenAx, 0, 500, 1000, 500)
        myGrEn.DrawLine(myPenAx, 0, 500, 1000, 500)
        myGr.DrawLine(myPenAx, 625, 0, 625, 1000)
        myGrEn.DrawLine(myPenAx, 625, 0, 625, 1000)
        ' The 625-pixel circle centred near (625, 500) has a radius of 312.5 pixels, 312.5 * 3.2 /
        ' 1000 = 1 unit; the 1250-pixel one has a radius of 2 units, the limit the orbit loop
        ' tests.
        myGr.DrawEllipse(myPenAx, 313, 187, 625, 625)
        myGrEn.DrawEllipse(myPenAx, 313, 187, 625, 625)
        myGr.DrawEllipse(myPenAx, 0, -125, 1250, 1250)
        myGrEn.DrawEllipse(myPenAx, 0, -125, 1250, 1250)
    End Sub
    Private Sub butReset_Click(sender As Object, e As EventArgs) Handles butReset.Click
        ClearScreen()
        drawaxes()
        ' With kind "none", a zoom redraws nothing and a click starts no Julia drawing.
        txtOptions.Text = "none"
        TxtMouse1.Text = ""
        TxtMouse2.Text = ""
        Combo_Nn.Text = "2"
        ClearLabels()
        ' The axes above were drawn for this default region.
        ResetCombos()
        zooming = False
    End Sub
    Private Sub Combo_Xmin_TextChanged(sender As Object, e As EventArgs) Handles Combo_Xmin.TextChanged
        Dim ymax As Single

        ' Keeps the region square: Ymax is always Ymin plus the x width, e.g. -1.6 + (1.2 - (-2))
        ' = 1.6.
        ymax = Val(Combo_Ymin.Text) + Val(Combo_Xmax.Text) - Val(Combo_Xmin.Text)
        Combo_Ymax.Text = FnAddZero(Str(Math.Round(ymax, 6)))
        AxesUpdate()
    End Sub
    Private Sub Combo_Xmax_TextChanged(sender As Object, e As EventArgs) Handles Combo_Xmax.TextChanged
        Dim ymax As Single
        ' Same square rule as for Xmin, so whichever of the three boxes changes, Ymax follows.
        ymax = Val(Combo_Ymin.Text) + Val(Combo_Xmax.Text) - Val(Combo_Xmin.Text)
        Combo_Ymax.Text = FnAddZero(Str(Math.Round(ymax, 6)))
        AxesUpdate()
    End Sub
    Private Sub Combo_Ymin_TextChanged(sender As Object, e As EventArgs) Handles Combo_Ymin.TextChanged
        Dim ymax As Single
        ymax = Val(Combo_Ymin.Text) + Val(Combo_Xmax.Text) - Val(Combo_Xmin.Text)
        ' Same square rule again, recomputed from the new Ymin.
        Combo_Ymax.Text = FnAddZero(Str(Math.Round(ymax, 6)))
        AxesUpdate()
    End Sub
    Private Sub but_help_Click(sender As Object, e As EventArgs) Handles but_help.Click
        Form2.Show()
    End Sub
    Private Sub butAbort_Click(sender As Object, e As EventArgs) Handles butAbort.Click
        ' Only sets the flag; the running loop sees it after its next DoEvents.
        aborted = True
    End Sub
End Class
