<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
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
        TxtHelp = New TextBox()
        SuspendLayout()
        ' 
        ' TxtHelp
        ' 
        TxtHelp.Dock = DockStyle.Fill
        TxtHelp.Lines = New String() {
            "Path box (top left): the folder of the pictures. Open and Save put the folder they used here, and Animation reads its frames from it.",
            "",
            "Open: loads a saved .bmp picture. Its name ends in a kind of three letters (man, att or jul) and four characters of n, as in man2.00.bmp; n and the kind are read from it.",
            "Save: saves the picture as a .bmp file. Name it as Open expects, e.g. jul2.00.bmp.",
            "Clear: greys the picture.",
            "",
            "MANDEL: draws the Mandelbrot set of z ---> z^n + c over the region. ""Done!"" tells when it is finished.",
            "JULIA: then CLICK on the picture to choose c, and confirm it: the Julia set of c is drawn over the region.",
            "ATTRACT: colours each point c by the cycle that its sequence falls into; points that escape are grey, and white ones found no cycle.",
            "",
            "Zoom: then drag out a square, starting at its TOP LEFT corner. It becomes the new region, and the picture is drawn again over it; after a Julia picture c is kept, and JULIA draws it again.",
            "Animation: shows the frames man1.00.bmp to man10.0.bmp from the path box's folder in turn, back and forth. CLICK on ABORT to stop it.",
            "Orbit: then CLICK on the picture to choose c. The sequence of c is drawn as dots, with lines if you ask, until it diverges or the iterations run out. Clear Orbits puts the picture back.",
            "ABORT: stops a drawing, an orbit or the animation.",
            "RESET: greys the picture, draws the axes, the unit circle and the circle of radius 2, and puts back the default values.",
            "",
            "n: the power in z ---> z^n + c; it need not be a whole number.",
            "Xmin, Xmax, Ymin: the region drawn. Xmax must be GREATER than Xmin. Ymax follows, so that the region stays square.",
            "No. of Iterations: how many steps a point may take before it counts as inside the set (at most 32767)."}
        TxtHelp.Location = New Point(0, 0)
        TxtHelp.Multiline = True
        TxtHelp.Name = "TxtHelp"
        TxtHelp.ReadOnly = True
        TxtHelp.ScrollBars = ScrollBars.Vertical
        TxtHelp.Size = New Size(700, 560)
        TxtHelp.TabIndex = 0
        TxtHelp.TabStop = False
        ' 
        ' Form2
        ' 
        AutoScaleDimensions = New SizeF(8F, 19F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(700, 560)
        Controls.Add(TxtHelp)
        Font = New Font("Calibri", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Name = "Form2"
        Text = "HELP Instructions"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents TxtHelp As TextBox
End Class
