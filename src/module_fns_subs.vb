Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms

Module Module_fns_subs


    Public Function MandelColour(ByVal n As Single, ByVal c1 As Single, ByVal c2 As Single, ByVal Iters As Short)
        ' Return a system color for the point at (c1, c2) 

        Dim GLOBAL_ESC As Boolean
        Dim PaletteIterLimit As Integer = 10 ' Number of different colours in palette
        Dim Palette(PaletteIterLimit) As Color ' Array for palette of colours
        Palette(0) = Drawing.Color.LightGray
        Palette(1) = Drawing.Color.Magenta
        Palette(2) = Drawing.Color.Cyan
        Palette(3) = Drawing.Color.Indigo
        Palette(4) = Drawing.Color.Green
        Palette(5) = Drawing.Color.Yellow
        Palette(6) = Drawing.Color.Orange
        Palette(7) = Drawing.Color.Red
        Palette(8) = Drawing.Color.Gray
        Palette(9) = Drawing.Color.DarkGray

        Try
            Dim Count, pal As Short
            Dim x, y, r, t, r_next, t_next As Single

            Count = 0 ' Iteration count.
            ' The moving point starts at c itself, so the first step gives c^n + c.
            x = c1 ' Copy c1 to moving point x
            y = c2 ' Copy c2 to moving point y
            r = Math.Sqrt(x * x + y * y) ' r = mod(x +iy)
            t = Math.Atan2(Math.Abs(y), x) ' t = arg(x +iy))   
            If y < 0 Then t = -t

            ' The point escapes once its modulus reaches 2, which is the same test as x² + y²
            ' reaching 4.
            Do While ((x * x + y * y < 4) And Count < Iters) ' While not diverging, and not past Iters
                If GLOBAL_ESC Then Exit Function
                Count = Count + 1
                x = FindNext(r, t, c1, c2, n, 1) ' Find the (x, y) point corresponding to  z(^n) +c
                y = FindNext(r, t, c1, c2, n, 2)
                ' r and t must stay unchanged until all four parts are found. That is why the new
                ' modulus and angle go into temporaries first.
                r_next = FindNext(r, t, c1, c2, n, 3) ' and its modulus...
                t_next = FindNext(r, t, c1, c2, n, 4) ' and its angle
                r = r_next ' set the (r, t) point we will test next time to these
                t = t_next
            Loop

            If Count = Iters Then ' Leave as white if the modulus is still below 2 (means it's probably in the Mandelbrot set)
                MandelColour = Drawing.Color.White
            Else ' Else colour it according to its iteration count
                ' FindRem with 8 uses only Palette(0) to Palette(7).
                pal = CShort(FindRem(Count, PaletteIterLimit - 2))
                MandelColour = Palette(pal)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function


    Public Function JuliaColour(n As Single, Xx As Single, Yy As Single, c1 As Single, c2 As Single, iters As Short)
        Dim Palette_iter_limit As Integer = 10
        Dim Palette(Palette_iter_limit) As Color ' Array for palette of colours
        Palette(0) = Drawing.Color.LightGray
        Palette(1) = Drawing.Color.Magenta
        Palette(2) = Drawing.Color.Cyan
        Palette(3) = Drawing.Color.Indigo
        Palette(4) = Drawing.Color.Green
        Palette(5) = Drawing.Color.Yellow
        Palette(6) = Drawing.Color.Orange
        Palette(7) = Drawing.Color.Red
        Palette(8) = Drawing.Color.Gray
        Palette(9) = Drawing.Color.DarkGray

        Dim R, T, R_next, T_next As Single
        Dim count, pal As Short

        count = 0
        ' Here the start point is (Xx, Yy) and c is fixed, unlike MandelColour. Xx and Yy are
        ' ByVal, so the caller's values stay unchanged.
        R = Math.Sqrt(Xx * Xx + Yy * Yy)
        T = Math.Atan2(Math.Abs(Yy), Xx)
        If Yy < 0 Then T = -T

        Do While ((Xx * Xx + Yy * Yy < 4) And count < iters)
            count = count + 1
            Xx = FindNext(R, T, c1, c2, n, 1)
            Yy = FindNext(R, T, c1, c2, n, 2)
            R_next = FindNext(R, T, c1, c2, n, 3)
            T_next = FindNext(R, T, c1, c2, n, 4)
            R = R_next
            T = T_next
        Loop


        If count = iters Then
            Return System.Drawing.Color.White
        Else
            pal = CShort(FindRem(count, Palette_iter_limit - 2))
            Return Palette(pal)
        End If

    End Function

    Public Function AttractColour(n As Single, c1 As Single, c2 As Single, Xtop As Single, Xbot As Single, iters As Short) As Color

        Dim GLOBAL_ESC As Boolean
        Dim PaletteIterLimit As Integer = 21 ' Number of different colours in palette
        Dim Palette(PaletteIterLimit) As Color ' Array for palette of colours
        Palette(0) = Drawing.Color.LightGray
        Palette(1) = Drawing.Color.Gray
        Palette(2) = Drawing.Color.DarkGray
        Palette(3) = Drawing.Color.Red
        Palette(4) = Drawing.Color.Yellow
        Palette(5) = Drawing.Color.Lime
        Palette(6) = Drawing.Color.Orange
        Palette(7) = Drawing.Color.DarkCyan
        Palette(8) = Drawing.Color.Indigo
        Palette(9) = Drawing.Color.LightSalmon
        Palette(10) = Drawing.Color.Magenta
        Palette(11) = Drawing.Color.Crimson
        Palette(12) = Drawing.Color.CornflowerBlue
        Palette(13) = Drawing.Color.Plum
        Palette(14) = Drawing.Color.Gold
        Palette(15) = Drawing.Color.PaleVioletRed
        Palette(16) = Drawing.Color.Silver
        Palette(17) = Drawing.Color.Aquamarine
        Palette(18) = Drawing.Color.Chocolate
        Palette(19) = Drawing.Color.SandyBrown
        Palette(20) = Drawing.Color.Pink


        Dim x, y, r, t, r_next, t_next, xcheck, ycheck As Single
        Dim count, pal As Short

        count = 0
        x = c1
        y = c2
        r = Math.Sqrt(x * x + y * y)
        t = Math.Atan2(Math.Abs(y), x)
        If y < 0 Then t = -t

        Do While ((x * x + y * y < 4) And count < iters)
            If GLOBAL_ESC Then Exit Function
            count = count + 1
            x = FindNext(r, t, c1, c2, n, 1)
            y = FindNext(r, t, c1, c2, n, 2)
            r_next = FindNext(r, t, c1, c2, n, 3)
            t_next = FindNext(r, t, c1, c2, n, 4)
            r = r_next
            t = t_next
        Loop


        ' Runs up to 18 more steps, looking for a return to within 1/2000 of the view width. For
        ' example, a width of 4 gives 0.002. A cycle found on step k picks Palette(k + 2), which
        ' is index 3..20.
        If count = iters Then
            ' Check to see if it has already been to this point - means it's in a cycle.
            xcheck = x
            ycheck = y
            count = 1
            Do
                x = FindNext(r, t, c1, c2, n, 1)
                y = FindNext(r, t, c1, c2, n, 2)
                r_next = FindNext(r, t, c1, c2, n, 3)
                t_next = FindNext(r, t, c1, c2, n, 4)
                r = r_next
                t = t_next
                If Math.Sqrt(Math.Pow(x - xcheck, 2) + Math.Pow(y - ycheck, 2)) < (Xtop - Xbot) / 2000 Then
                    Return Palette(count + 2)
                End If
                count = count + 1
            Loop Until count > 18
            Return Drawing.Color.White
        Else
            ' Escaped points use only the three greys, Palette(0) to Palette(2).
            pal = CShort(FindRem(count, 3))

            Return Palette(pal)
        End If

    End Function

    ''' <summary>
    ''' Raises r·e^(i·t) to the power n and adds (c1, c2), so z^n + c needs no complex type.
    ''' part picks what to return: 1 = x, 2 = y, 3 = modulus, 4 = angle. Any other part returns
    ''' Nothing.
    ''' </summary>
    Public Function FindNext(r As Single, t As Single, c1 As Single, c2 As Single, n As Single, part As Short)
        Dim x, y As Single

        t = n * t
        r = r ^ n
        x = r * Math.Cos(t) + c1
        y = r * Math.Sin(t) + c2
        r = Math.Sqrt(x * x + y * y)
        ' Atan2 of |y| and x gives 0..pi, also at and near the origin, where x / r would be 0 / 0
        ' or past 1. Negating it for y < 0 puts the angle in -pi..pi. For example, (0, -1) gives
        ' -pi/2.
        t = Math.Atan2(Math.Abs(y), x)
        If y < 0 Then t = -t
        Select Case part
            Case 1
                Return x
            Case 2
                Return y
            Case 3
                Return r
            Case 4
                Return t
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Result always lies in 0..divisor-1, because CShort rounds rather than truncates. For example,
    ''' 7 and 8 gives quotient = 1 and remainder = -1, which becomes 7. A zero divisor makes CShort
    ''' overflow.
    ''' </summary>
    Public Function FindRem(number As Short, divisor As Short)
        Dim quotient, remainder As Short

        quotient = CShort(number / divisor)
        remainder = number - quotient * divisor
        If remainder < 0 Then remainder = divisor + remainder
        Return remainder
    End Function

    Public Sub PaletteSetup()
        Dim Palette_iter_limit As Integer = 10
        Dim Palette(Palette_iter_limit) As Color ' Array for palette of colours
        Palette(0) = Drawing.Color.LightGray
        Palette(1) = Drawing.Color.Magenta
        Palette(2) = Drawing.Color.Cyan
        Palette(3) = Drawing.Color.Indigo
        Palette(4) = Drawing.Color.Green
        Palette(5) = Drawing.Color.Yellow
        Palette(6) = Drawing.Color.Orange
        Palette(7) = Drawing.Color.Red
        Palette(8) = Drawing.Color.Gray
        Palette(9) = Drawing.Color.DarkGray
    End Sub

    Function LastOccurence(search As String, ch As Char)

        Dim Pos, index As Integer
        Dim c As Char

        Pos = 0
        For index = 0 To search.Length - 1
            ' Assigning the substring to a Char keeps only its first character.
            c = search.Substring(index)
            If c = ch Then Pos = index
        Next

        ' Returns 0 both when ch is absent and when its only match is at index 0.
        Return Pos

    End Function

    Public Function Done()
        MessageBox.Show("Done!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Function

    Public Function Go()
        MessageBox.Show("Go!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Function

    Public Function Interrupt(shout As String)
        MessageBox.Show(shout, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Function

End Module
