Imports mandel_plus

''' <summary>
''' The rules that the jobs rest on, and the branches and checks of the jobs themselves.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' These checks compare Color values directly, so each function must return the named colour
    ''' itself, not just an equal ARGB value. Magenta marks escape after one step and White a point
    ''' that stays for all 10.
    ''' </summary>
    <Fact>
    Public Sub Colours_FollowTheEscapeCountAndTheCycleLength()
        ' 1 + i and 1 + 1.5i escape after one step, -0.5 - 0.32i stays.
        Assert.Equal(Color.Magenta, MandelColour(2, 1, 1, 10))
        Assert.Equal(Color.White, MandelColour(2, -0.5, -0.32, 10))
        Assert.Equal(Color.Magenta, JuliaColour(2, 1, 1.5, 0, 0, 10))
        Assert.Equal(Color.White, JuliaColour(2, 0.1, 0.1, -0.5, -0.32, 10))
        ' A fixed point gives Palette(3), a cycle of two Palette(4); escaped points are grey.
        Assert.Equal(Color.Red, AttractColour(2, -0.1, 0.1, 2, -2, 400))
        Assert.Equal(Color.Yellow, AttractColour(2, -1.1, 0.1, 2, -2, 400))
        Assert.Equal(Color.Gray, AttractColour(2, 1, 1, 2, -2, 400))
    End Sub

    ''' <summary>
    ''' As these calls use it, the arguments are z's modulus and angle, then c's real and imaginary
    ''' parts, then the power. The last argument picks the part returned: 1 the real part, 3 the
    ''' modulus, 4 the angle.
    ''' </summary>
    <Fact>
    Public Sub FindNext_RaisesToThePowerAndAddsC()
        ' i squared is -1.
        Assert.Equal(-1, CSng(FindNext(1, Math.PI / 2, 0, 0, 2, 1)), 5)
        ' 1 - i: modulus root 2, angle -pi/4 below the axis.
        Assert.Equal(Math.Sqrt(2), CSng(FindNext(1, 0, 0, -1, 2, 3)), 5)
        Assert.Equal(-Math.PI / 4, CSng(FindNext(1, 0, 0, -1, 2, 4)), 5)
        ' A power of 0.5 takes the square root: 4 to the power 0.5 gives 2.
        Assert.Equal(2, CSng(FindNext(4, 0, 0, 0, 0.5, 1)), 5)
    End Sub

    <Fact>
    Public Sub FindRem_StaysBelowTheDivisor()
        ' The result is a Short: 12 mod 8 gives 4, and 9 mod 8 gives 1.
        Assert.Equal(7S, FindRem(7, 8))
        Assert.Equal(4S, FindRem(12, 8))
        Assert.Equal(1S, FindRem(9, 8))
    End Sub

    <Fact>
    Public Sub LastOccurence_FindsTheLastMatchOrZero()
        ' 6 is the zero-based index of the final "/". A string with no "/" gives 0.
        Assert.Equal(6, LastOccurence("/tmp/a/man2.00.bmp", "/"c))
        Assert.Equal(0, LastOccurence("man2.00.bmp", "/"c))
    End Sub

    <Fact>
    Public Sub XCheck_StopsADrawingWhenXminIsNotBelowXmax()
        Const caution = "Re-enter X values" & vbNewLine & "(Xmax must be GREATER than Xmin)"
        ' The check runs before any drawing, so the corner stays grey and Start is enabled again.
        Using form = JobTests.Shown(), dialogs As New Dialogs()
            form.Combo_Xmin.Text = "1"
            form.Combo_Xmax.Text = "0.5"
            form.butStart.PerformClick()
            Assert.Equal({caution}, dialogs.Said)
            Assert.True(form.butStart.Enabled)
            Assert.Equal(Color.Gray.ToArgb(), JobTests.Pixel(form, 0, 0))

            form.butJulia.PerformClick()
            ' Julia's click is checked against the same X values and gives the same caution.
            form.pbPlot_MouseClick(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 500, 500, 0))
            Assert.Equal(caution, dialogs.Said.Last())
            Assert.True(form.butStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Open_RefusesANameWithoutAKind()
        ' The name "pic" is not a kind the form reads, so Open refuses it.
        Dim file = JobTests.SavedPicture("pic2.00.bmp")
        Using form = JobTests.Shown(), dialogs As New Dialogs("Open")
            form.OpenFD.FileName = file
            form.butOpen.PerformClick()
            Assert.StartsWith("Not a usable file.", dialogs.Said.Last())
            ' On refusal, the path box keeps the form's starting folder and the kind box stays
            ' empty.
            Assert.Equal("G:\My Drive\mandelbrot\images\", form.TxtFilePath.Text)
            Assert.Equal("", form.txtOptions.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Orbit_SaysDoneWhenTheSequenceStays()
        ' The answers are used in order, one per box, across both orbits. Boxes beyond the fifth
        ' are answered with OK.
        Using form = JobTests.Shown(), dialogs As New Dialogs("OK", "Yes", "OK", "OK", "No")
            form.Combo_Iters.Text = "2"
            form.butOrbit.PerformClick()
            ' c = -0.4992 - 0.32i lies inside the set, so two steps do not diverge.
            form.pbPlot_MouseClick(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 469, 400, 0))
            Assert.Equal("Done!", dialogs.Said.Last())
            ' c = 0, at the origin, stays at 0.
            form.butOrbit.PerformClick()
            form.pbPlot_MouseClick(form.pbPlot, New MouseEventArgs(MouseButtons.Left, 1, 625, 500, 0))
            ' The two orbits together showed six boxes, and each ended with "Done!".
            Assert.Equal(6, dialogs.Said.Count)
            Assert.Equal("Done!", dialogs.Said.Last())
        End Using
    End Sub
End Class
