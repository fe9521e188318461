' Shows a maximized, cursorless window filled with one test pattern, such as nested boxes or
' circles, colour bars, crosshairs, line grids or a grey ramp. setPattern stores the chosen
' Pattern in a field, and the Paint handler reads that field each time the form repaints and draws
' the pattern from the form's current Width and Height. Load sets up the full-screen,
' double-buffered window, Esc closes it, and Closed shows the cursor again and disposes the form.
' Because setPattern does not trigger a repaint, it should be called before the form is shown.
Imports System.Math

''' <summary>
'''     Summary of fclsGraphics.
''' </summary>
Public Class fclsGraphics

    #Region "Enumerations"
    ''' <summary>
    ''' Only Boxes, Circles, Colors, Crosshairs, VerticalLines, DiagonalLines and Greys have a Case
    ''' in the Paint handler; the other values paint nothing over the form's background.
    ''' </summary>
    Public Enum Pattern
        Boxes
        Circles
        Colors
        Crosshairs
        VerticalLines
        HorizontalLines
        DiagonalLines
        Black
        White
        Grey50
        Greys
        Red
        Green
        Blue
    End Enum
    #End Region

    #Region "Variables"
    ''' <summary>
    ''' Defaults to Black, which has no Case in Paint, so a form shown without calling setPattern
    ''' displays only its background.
    ''' </summary>
    Private thisPattern As Pattern = Pattern.Black
    #End Region

    #Region "Constructors"
    Public Sub New()
        InitializeComponent()
    End Sub
    #End Region

    #Region "Methods"
    ''' <summary>
    ''' Allows the user to press the Esc key to close
    ''' the graphics window.
    ''' </summary>
    Private Sub fclsGraphics_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Keys.Escape has the value 27, the Esc character code, so ChrW turns it into the
        ' character KeyPress reports.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Maximizes the form and hides the cursor.
    ''' </summary>
    Private Sub fclsGraphics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        System.Windows.Forms.Cursor.Hide()

        ' These three styles together make every paint go through the Paint handler into an
        ' off-screen buffer, so the stacked fills below appear at once instead of flickering layer
        ' by layer.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' Disposes of the form after the form closes.
    ''' </summary>
    Private Sub fclsGraphics_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Cursor.Hide and Cursor.Show are counted, so this call balances the single Hide in
        ' Load, whichever way the form is closed.
        Windows.Forms.Cursor.Show()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Paints the current pattern on the form.
    ''' </summary>
    Private Sub fclsGraphics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Create the pens and brushes to use.
        Dim redBrush As New SolidBrush(Color.FromArgb(255, 0, 0))
        Dim greenBrush As New SolidBrush(Color.FromArgb(0, 255, 0))
        Dim blueBrush As New SolidBrush(Color.FromArgb(0, 0, 255))
        Dim blackBrush As New SolidBrush(Color.FromArgb(0, 0, 0))
        Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
        Dim yellowBrush As New SolidBrush(Color.FromArgb(255, 255, 0))
        Dim cyanBrush As New SolidBrush(Color.FromArgb(0, 255, 255))
        Dim magentaBrush As New SolidBrush(Color.FromArgb(255, 0, 255))

        ' Variables for the enclosed box pattern.
        Dim stepX As Integer = Me.Width / 20
        Dim stepY As Integer = Me.Height / 20
        ' Variables for the vertical lines pattern.
        Dim lineX As Integer
        ' Variables for the diagonal lines pattern.
        Dim startX As Integer
        Dim endX As Integer
        Dim startY As Integer
        Dim endY As Integer
        ' Variables for the grey scale pattern.
        Dim lineIndex As Integer
        Dim greyPen As Pen
        Dim lineTop As Integer
        Dim lineBottom As Integer
        Dim currentX As Integer
        Dim linesPerShade As Integer
        Dim shade As Integer

        Select Case thisPattern
            ' Draws nine rectangles that alternate black and white, each inset one more step on
            ' every side. Each one paints over the centre of the previous one, so the outermost
            ' must be drawn first.
            Case Pattern.Boxes
                With e.Graphics()
                    .FillRectangle(blackBrush, stepX, stepY, Me.Width - (2 * stepX), Me.Height - (2 * stepY))
                    .FillRectangle(whiteBrush, (2 * stepX), (2 * stepY), Me.Width - (4 * stepX), Me.Height - (4 * stepY))
                    .FillRectangle(blackBrush, (3 * stepX), (3 * stepY), Me.Width - (6 * stepX), Me.Height - (6 * stepY))
                    .FillRectangle(whiteBrush, (4 * stepX), (4 * stepY), Me.Width - (8 * stepX), Me.Height - (8 * stepY))
                    .FillRectangle(blackBrush, (5 * stepX), (5 * stepY), Me.Width - (10 * stepX), Me.Height - (10 * stepY))
                    .FillRectangle(whiteBrush, (6 * stepX), (6 * stepY), Me.Width - (12 * stepX), Me.Height - (12 * stepY))
                    .FillRectangle(blackBrush, (7 * stepX), (7 * stepY), Me.Width - (14 * stepX), Me.Height - (14 * stepY))
                    .FillRectangle(whiteBrush, (8 * stepX), (8 * stepY), Me.Width - (16 * stepX), Me.Height - (16 * stepY))
                    .FillRectangle(blackBrush, (9 * stepX), (9 * stepY), Me.Width - (18 * stepX), Me.Height - (18 * stepY))
                End With
            Case Pattern.Circles
                With e.Graphics()
                    ' Each disc has diameter Height minus 2k·stepY and top k·stepY, and its left
                    ' edge is Width/2 minus half the diameter, which centres it horizontally. With
                    ' 1024×768 and stepY 38, the first disc is 692 across with left 512−346=166. A
                    ' sweep of 0 to 360 degrees fills a whole circle.
                    .FillPie(blackBrush, CInt((Me.Width / 2) - ((Me.Height - (2 * stepY)) / 2)), stepY, Me.Height - (2 * stepY), Me.Height - (2 * stepY), 0, 360)
                    .FillPie(whiteBrush, CInt((Me.Width / 2) - ((Me.Height - (4 * stepY)) / 2)), (2 * stepY), Me.Height - (4 * stepY), Me.Height - (4 * stepY), 0, 360)
                    .FillPie(blackBrush, CInt((Me.Width / 2) - ((Me.Height - (6 * stepY)) / 2)), (3 * stepY), Me.Height - (6 * stepY), Me.Height - (6 * stepY), 0, 360)
                    .FillPie(whiteBrush, CInt((Me.Width / 2) - ((Me.Height - (8 * stepY)) / 2)), (4 * stepY), Me.Height - (8 * stepY), Me.Height - (8 * stepY), 0, 360)
                    .FillPie(blackBrush, CInt((Me.Width / 2) - ((Me.Height - (10 * stepY)) / 2)), (5 * stepY), Me.Height - (10 * stepY), Me.Height - (10 * stepY), 0, 360)
                    .FillPie(whiteBrush, CInt((Me.Width / 2) - ((Me.Height - (12 * stepY)) / 2)), (6 * stepY), Me.Height - (12 * stepY), Me.Height - (12 * stepY), 0, 360)
                    .FillPie(blackBrush, CInt((Me.Width / 2) - ((Me.Height - (14 * stepY)) / 2)), (7 * stepY), Me.Height - (14 * stepY), Me.Height - (14 * stepY), 0, 360)
                    .FillPie(whiteBrush, CInt((Me.Width / 2) - ((Me.Height - (16 * stepY)) / 2)), (8 * stepY), Me.Height - (16 * stepY), Me.Height - (16 * stepY), 0, 360)
                    .FillPie(blackBrush, CInt((Me.Width / 2) - ((Me.Height - (18 * stepY)) / 2)), (9 * stepY), Me.Height - (18 * stepY), Me.Height - (18 * stepY), 0, 360)
                End With
            Case Pattern.Colors
                With e.Graphics()
                    ' Draws red, green and blue bars, each a third of the width, over everything
                    ' except the bottom two steps of height.
                    .FillRectangle(redBrush, 0, 0, CInt(Me.Width / 3), Me.Height - (2 * stepY))
                    .FillRectangle(greenBrush, CInt(Me.Width / 3), 0, CInt(Me.Width / 3), Me.Height - (2 * stepY))
                    .FillRectangle(blueBrush, 2 * CInt(Me.Width / 3), 0, CInt(Me.Width / 3), Me.Height - (2 * stepY))

                    ' This black band starts just below the bars and covers the left half of the
                    ' bottom strip. The part of its height that runs past the form is clipped.
                    .FillRectangle(blackBrush, 0, Me.Height - (2 * stepY), CInt(Me.Width / 2), Me.Height - stepY)

                    ' The yellow and cyan blocks are four steps wide and centred on the red/green
                    ' and green/blue boundaries. The magenta blocks sit at both side edges, and
                    ' all of them span rows 5 to 13 of the step grid.
                    .FillRectangle(yellowBrush, CInt(Me.Width / 3) - (2 * stepX), 5 * stepY, 4 * stepX, 8 * stepY)
                    .FillRectangle(cyanBrush, (2 * CInt(Me.Width / 3)) - (2 * stepX), 5 * stepY, 4 * stepX, 8 * stepY)
                    .FillRectangle(magentaBrush, 0, 5 * stepY, 2 * stepX, 8 * stepY)
                    .FillRectangle(magentaBrush, Me.Width - (2 * stepX), 5 * stepY, 2 * stepX, 8 * stepY)
                End With
            Case Pattern.Crosshairs
                With e.Graphics()
                    .FillRectangle(blackBrush, 0, 0, Me.Width, Me.Height)
                    .DrawLine(Pens.Red, 0, 0, Me.Width, 0)
                    .DrawLine(Pens.Red, 0, 0, 0, Me.Height)
                    ' The right and bottom lines use Width−1 and Height−1 because the last pixel
                    ' column or row inside a width W is W−1.
                    .DrawLine(Pens.Red, Me.Width - 1, 0, Me.Width - 1, Me.Height)
                    .DrawLine(Pens.Red, 0, Me.Height - 1, Me.Width, Me.Height - 1)
                    .DrawLine(Pens.Red, CInt(Me.Width / 2), 0, CInt(Me.Width / 2), Me.Height)
                    .DrawLine(Pens.Red, 0, CInt(Me.Height / 2), Me.Width, CInt(Me.Height / 2))
                End With
            Case Pattern.VerticalLines
                With e.Graphics()
                    ' Colours every second pixel column black and leaves the background showing
                    ' between them.
                    For lineX = 0 To Me.Width Step 2
                        .DrawLine(Pens.Black, lineX, 0, lineX, Me.Height)
                    Next
                End With
            ' Draws 45-degree lines three pixels apart in three phases. First, the top end walks
            ' right while the lower end walks down the left edge, until either reaches the form's
            ' size. Next, both ends shift right together until the top end passes the width. Last,
            ' the upper end walks down while the lower end keeps moving right. Each Do…Loop Until
            ' runs at least once.
            Case Pattern.DiagonalLines
                With e.Graphics()
                    startX = 0
                    endX = 0
                    startY = 0
                    endY = 0
                    Do
                        .DrawLine(Pens.Black, startX, startY, endX, endY)
                        startX += 3
                        endY += 3
                    Loop While startX < Me.Width And endY < Me.Height
                    Do
                        .DrawLine(Pens.Black, startX, startY, endX, endY)
                        startX += 3
                        endX += 3
                    Loop Until startX >= Me.Width
                    Do
                        .DrawLine(Pens.Black, startX, startY, endX, endY)
                        endX += 3
                        startY += 3
                    Loop Until startY >= Me.Height
                End With
            Case Pattern.Greys
                With e.Graphics()
                    greyPen = New Pen(Color.FromArgb(0, 0, 0))
                    lineTop = 0
                    lineBottom = Me.Height
                    currentX = 0
                    shade = 0
                    ' Rounds Width/255 to a whole number of columns per grey level; a width of
                    ' 1024 gives 4, so levels 0–255 fill 1024 columns. A width under 128 rounds to
                    ' 0, so the inner For never runs, currentX stays 0, and the loop ends only
                    ' when shade passes 255.
                    linesPerShade = Me.Width / 255
                    While currentX <= Me.Width And shade <= 255
                        ' One pen is reused by changing its Color, so only a single Pen needs
                        ' disposing after the ramp.
                        greyPen.Color = Color.FromArgb(shade, shade, shade)
                        For lineIndex = 1 To linesPerShade
                            .DrawLine(greyPen, currentX, lineTop, currentX, lineBottom)
                            currentX += 1
                        Next
                        shade += 1
                    End While
                    greyPen.Dispose()
                End With
        End Select

        ' Release the brushes made for this paint.
        redBrush.Dispose()
        greenBrush.Dispose()
        blueBrush.Dispose()
        blackBrush.Dispose()
        whiteBrush.Dispose()
        yellowBrush.Dispose()
        cyanBrush.Dispose()
        magentaBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the pattern to be displayed
    ''' in the graphics window.
    ''' </summary>
    ''' <param name="thePattern">
    ''' The Pattern enumeration indicating the pattern to display.
    ''' </param>
    Public Sub setPattern(ByVal thePattern As Pattern)
        ' This only stores the value and does not invalidate the form, so a change made while the
        ' form is visible shows only at its next repaint.
        thisPattern = thePattern
    End Sub
    
    #End Region

End Class
