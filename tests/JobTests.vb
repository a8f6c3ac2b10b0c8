Imports System.IO
Imports mandel_plus

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job of the main window, each started from its control as a person would.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Every job test starts from this form. The colour checks assume Combo_Iters is 10 rather than
    ''' the 400 that Reset puts back, and that the region is the default one, -2 to 1.2 across and
    ''' -1.6 to 1.6 down 1000 pixels, so each pixel is 0.0032 wide.
    ''' </summary>
    Friend Shared Function Shown() As formMandel
        Dim form As New formMandel()
        form.Show()
        form.Combo_Iters.Text = "10"
        Return form
    End Function

    ''' <summary>
    ''' Colours are compared as ARGB numbers because GetPixel returns an unnamed Color, which never
    ''' equals a named one such as Color.Gray. The form's image must be a Bitmap, or the cast
    ''' throws.
    ''' </summary>
    Friend Shared Function Pixel(form As formMandel, x As Integer, y As Integer) As Integer
        Return CType(form.pbPlot.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    ''' <summary>Clicks a button once the given time has passed, while a job runs.</summary>
    Private Shared Sub ClickLater(button As Button, ms As Integer)
        ' The timer disposes itself on its first tick, so the button is clicked only once. A
        ' Windows Forms timer ticks only while the thread's message loop runs, so the click lands
        ' only while the job lets messages through.
        Dim later As New Timer With {.Interval = ms}
        AddHandler later.Tick, Sub()
                                   later.Dispose()
                                   button.PerformClick()
                               End Sub
        later.Start()
    End Sub

    ''' <summary>
    ''' A random name under the temp folder gives each test its own empty folder, so no test sees
    ''' another's files.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Saves a small picture under the given name in a new folder, and returns its path.</summary>
    Friend Shared Function SavedPicture(name As String, Optional folder As String = Nothing) As String
        ' With no folder given, a new one is made. The name carries what the form reads back: for
        ' "att3.50.bmp", Open puts "3.50" in Combo_Nn and "att" in txtOptions.
        Dim file = Path.Combine(If(folder, NewFolder()), name)
        Using picture As New Bitmap(4, 4)
            picture.Save(file, Imaging.ImageFormat.Bmp)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub Start_OpensTheMainWindowWithAGreyPicture()
        ' The default instance is used instead of Shown, so the form is checked as it starts,
        ' before Combo_Iters is changed.
        Using form = mandel_plus.My.MyProject.Forms.formMandel
            form.Show()
            Assert.Equal(New Size(1000, 1000), form.pbPlot.Image.Size)
            Assert.Equal(Color.Gray.ToArgb(), Pixel(form, 500, 500))
            Assert.True(form.butStart.Visible And form.butStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Mandel_DrawsTheSetAndSaysDone()
        Using form = Shown(), dialogs As New Dialogs()
            form.butStart.PerformClick()
            Assert.Equal({"Done!"}, dialogs.Said)
            ' c = -0.5 - 0.32i is inside the set; the corner c = -2 - 1.6i escapes at once.
            Assert.Equal(Color.White.ToArgb(), Pixel(form, 469, 400))
            ' PerformClick returns only after the job's modal "Done!" box has been answered with
            ' OK, so the picture is complete here.
            Assert.Equal(Color.LightGray.ToArgb(), Pixel(form, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub Attract_ColoursPointsByTheirCycle()
        Using form = Shown(), dialogs As New Dialogs()
            form.ButAttract.PerformClick()
            Assert.Equal({"Done!"}, dialogs.Said)
            ' c = -0.1 has a fixed point (a cycle of 1), and the corner escapes at once.
            Assert.Equal(Color.Red.ToArgb(), Pixel(form, 594, 500))
            ' Pixel (594, 500) is -2 + 594 × 0.0032 = -0.0992 across and -1.6 + 500 × 0.0032 = 0
            ' down, so about -0.1.
            Assert.Equal(Color.LightGray.ToArgb(), Pixel(form, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub Julia_TakesCFromTheClickAndDrawsItsSet()
        Using form = Shown(), dialogs As New Dialogs()
            form.butJulia.PerformClick()
            ' Pixel (469, 400) gives -2 + 469 × 0.0032 = -0.4992 and -1.6 + 400 × 0.0032 = -0.32,
            ' which become c. The two boxes before "Done!" are answered with OK.
            form.pbPlot_MouseClick(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 469, 400, 0))
            Assert.Equal({"-0.4992", "-0.32"}, {form.combo_c1.Text, form.combo_c2.Text})
            Assert.Equal(3, dialogs.Said.Count)
            Assert.Equal("Done!", dialogs.Said(2))
            ' c is inside the Mandelbrot set, so points near 0 stay; the corner escapes at once.
            Assert.Equal(Color.White.ToArgb(), Pixel(form, 600, 500))
            Assert.Equal(Color.LightGray.ToArgb(), Pixel(form, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub Orbit_DrawsTheSequenceOfCUntilItDiverges()
        Using form = Shown(), dialogs As New Dialogs("OK", "No")
            Dim before = form.pbPlot.Image
            form.butOrbit.PerformClick()
            ' c = 1.2 gives 2.64 on the first step.
            form.pbPlot_MouseClick(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 1000, 500, 0))
            Assert.Equal("Sequence diverges" & vbNewLine & "after  1 iterations!", dialogs.Said.Last())
            form.ButClearOrb.PerformClick()
            ' ClearOrb puts back the very Image object that was shown before the orbit, not a copy
            ' with the same pixels.
            Assert.Same(before, form.pbPlot.Image)
            Assert.Equal("waiting", form.combo_c1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Zoom_TakesTheRegionFromTheSquareAndKeepsJuliasC()
        Using form = Shown(), dialogs As New Dialogs()
            form.txtOptions.Text = "jul"
            form.combo_c1.Text = "0"
            form.combo_c2.Text = "0"
            form.ButEnlarge.PerformClick()
            ' From pixel (625, 500), the origin, to (875, 750): 0.8 wide.
            form.pbPlot_MouseDown(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 625, 500, 0))
            ' Only the x of the drag sets the square. Ymax becomes Ymin plus the width, so the 530
            ' in y does not change it.
            form.pbPlot_MouseMove(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 0, 875, 530, 0))
            form.pbPlot_MouseUp(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 875, 530, 0))
            Assert.Equal({"0", "0.8", "0", "0.8"},
                         {form.Combo_Xmin.Text, form.Combo_Xmax.Text, form.Combo_Ymin.Text, form.Combo_Ymax.Text})
            Assert.Equal({"0", "0"}, {form.combo_c1.Text, form.combo_c2.Text})
            Assert.Equal("Done!", dialogs.Said.Last())
            ' 0.79 + 0.79i, near the new corner, escapes after 3 steps.
            Assert.Equal(Color.Indigo.ToArgb(), Pixel(form, 990, 990))
        End Using
    End Sub

    <Fact>
    Public Sub OpenAndSave_KeepTheFolderAndReadNAndTheKind()
        Dim folder = NewFolder()
        Using form = Shown(), dialogs As New Dialogs("Save", "Open")
            ' The answers click the Save button of the save dialog and then the Open button of the
            ' open dialog, in that order.
            form.SaveFD.FileName = Path.Combine(folder, "att3.50.bmp")
            form.butSave.PerformClick()
            Assert.True(File.Exists(form.SaveFD.FileName))
            Assert.Equal(folder & "/", form.TxtFilePath.Text)

            ' The path is emptied so that the check after Open shows Open setting it again from
            ' the file's name.
            form.TxtFilePath.Text = ""
            form.OpenFD.FileName = form.SaveFD.FileName
            form.butOpen.PerformClick()
            Assert.Equal(folder & "/", form.TxtFilePath.Text)
            Assert.Equal("3.50", form.Combo_Nn.Text)
            Assert.Equal("att", form.txtOptions.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Clear_GreysThePicture()
        Using form = Shown(), dialogs As New Dialogs("Open")
            ' Reset draws the axes, so (625, 100) is black before the clear.
            form.butReset.PerformClick()
            form.butClear.PerformClick()
            Assert.Equal(Color.Gray.ToArgb(), Pixel(form, 625, 100))
            ' An opened picture is the one cleared.
            form.OpenFD.FileName = SavedPicture("man2.00.bmp")
            form.butOpen.PerformClick()
            form.butClear.PerformClick()
            Assert.Equal(Color.Gray.ToArgb(), Pixel(form, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub Reset_DrawsTheAxesAndPutsBackTheDefaults()
        Using form = Shown()
            form.Combo_Xmin.Text = "-1"
            form.butReset.PerformClick()
            ' Column 625 is x = 0 and row 500 is y = 0, so these pixels lie on the two axes.
            Assert.Equal(Color.Black.ToArgb(), Pixel(form, 625, 100))
            Assert.Equal(Color.Black.ToArgb(), Pixel(form, 100, 500))
            Assert.Equal({"-2", "1.2", "-1.6", "1.6", "400"},
                         {form.Combo_Xmin.Text, form.Combo_Xmax.Text, form.Combo_Ymin.Text, form.Combo_Ymax.Text, form.Combo_Iters.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Animation_ShowsTheFramesBackAndForthUntilAbort()
        Dim folder = NewFolder()
        For Each frame In {"man8.00", "man9.00", "man10.0"}
            SavedPicture(frame & ".bmp", folder)
        Next
        Using form = Shown(), dialogs As New Dialogs()
            Dim shown As New List(Of String)
            Dim pictures As New List(Of Image)
            form.TxtFilePath.Text = folder & "/"
            form.TxtAnim1.Text = "36"
            ' Frame 36 is man9.00; ABORT is clicked once it shows for the second time.
            AddHandler form.Combo_Nn.TextChanged,
                Sub()
                    shown.Add(form.Combo_Nn.Text)
                    pictures.Add(form.pbPlot.Image)
                    If shown.Count = 3 Then ClickLater(form.butAbort, 1)
                End Sub
            form.butAnimate.PerformClick()
            ' Only the first three are checked, because more frames may show before the abort
            ' lands.
            Assert.Equal({"9.00", "10.0", "9.00"}, shown.Take(3))
            Assert.Equal(New Size(4, 4), form.pbPlot.Image.Size)
            ' The first frame has been freed once the next one showed; the picture from before stays.
            Assert.Throws(Of ArgumentException)(Function() pictures(1).Width)
            ' The first change comes before the first frame's image is shown, so pictures(0) is
            ' still the 1000-pixel picture from before the job.
            Assert.Equal(1000, pictures(0).Width)
        End Using
    End Sub

    <Fact>
    Public Sub Abort_StopsADrawing()
        Using form = Shown(), dialogs As New Dialogs()
            ' The abort is set up before Start, since PerformClick does not return until the
            ' drawing stops.
            ClickLater(form.butAbort, 300)
            form.butStart.PerformClick()
            Assert.Empty(dialogs.Said)
            Assert.True(form.butStart.Enabled)
            ' No "Done!" box was shown, and the far corner is still grey, so the drawing stopped
            ' before reaching it.
            Assert.Equal(Color.Gray.ToArgb(), Pixel(form, 999, 999))
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensTheInstructions()
        Using form = Shown()
            form.but_help.PerformClick()
            ' No Dialogs object is used here, so the instructions window must be shown without a
            ' modal loop, or PerformClick would not return.
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is Form2 AndAlso f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Region_YmaxAndTheYLabelsFollow()
        Using form = Shown()
            form.Combo_Xmin.Text = "0"
            form.Combo_Xmax.Text = "0.5"
            form.Combo_Ymin.Text = "-1"
            ' Ymax follows as Ymin + (Xmax - Xmin) = -1 + 0.5 = -0.5. The middle label is halfway
            ' between Ymin and Ymax, at -0.75.
            Assert.Equal({"-0.5", "y = -1", "y = -0.75", "y = -0.5"},
                         {form.Combo_Ymax.Text, form.LabYmin.Text, form.LabYmid.Text, form.LabYmax.Text})
            form.Combo_Ymin.Text = "0"
            Assert.Equal({"0.5", "y = 0.25"}, {form.Combo_Ymax.Text, form.LabYmid.Text})
        End Using
    End Sub
End Class
