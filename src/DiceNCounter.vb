''' <summary>
''' A GroupBox that shows a square picture of one polyhedral die, with the group box caption holding
''' a count. The constructor sets PanelSize, which sizes the box and creates a child PictureBox. The
''' PictureBox's Paint handler then looks up DiceType in Dict_DiceDrawers and calls the matching
''' Draw_dN method. Each drawer fills an outline with dicecol, strokes it with the shared black pen,
''' adds inner edges and centres the die's number. Every shape is built from points on circles
''' around ctr, which is half of PanelWidth. Changing dicecol or DiceType repaints the picture.
''' </summary>
Public Class DiceNCounter : Inherits GroupBox
    Private _dicetype As String
    ''' <summary>
    ''' Maps the exact DiceType text to the routine that paints that die. The AddressOf targets bind
    ''' to this instance because the field initializer runs per object. A new die shape needs both a
    ''' Draw method and an entry here.
    ''' </summary>
    Dim Dict_DiceDrawers As New Dictionary(Of String, Action(Of PaintEventArgs)) From {
            {"20", AddressOf Draw_d20},
            {"12", AddressOf Draw_d12},
            {"10", AddressOf Draw_d10},
            {"8", AddressOf Draw_d8},
            {"6", AddressOf Draw_d6},
            {"4", AddressOf Draw_d4}
            }

    ''' <summary>
    ''' Assigned in Initalise, so it is Nothing until the constructor has set PanelSize.
    ''' </summary>
    Public diceimg As PictureBox

    Private _dicecol As Color = Color.LightBlue

    Public Property dicecol As Color
        Get
            Return Me._dicecol
        End Get
        Set(value As Color)
            Me._dicecol = value
            ' Passing True also invalidates child controls, so diceimg repaints with the new fill
            ' colour.
            Me.Invalidate(True)
        End Set
    End Property

    ''' <summary>
    ''' The count lives in the group box caption rather than in a field.
    ''' </summary>
    Public Property DiceCount As Integer
        Get
            Try
                ' Any caption that CInt cannot convert, including an empty one, makes the getter
                ' return 0.
                Return CInt(Me.Text)
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Me.Text = value
        End Set
    End Property

    Private ReadOnly Property dicebrush As SolidBrush
        Get
            ' Each read builds a new brush, so every caller disposes it with a Using block.
            Return New SolidBrush(Me.dicecol)
        End Get
    End Property

    Private PanelWidth As Integer = 100

    ''' <summary>
    ''' One 2-pixel pen is shared by all drawers for outlines and inner edges.
    ''' </summary>
    Private dicepen As Pen = New Pen(Color.Black, 2)

    Private Property PanelSize As Double
        Get
            ' This reads back the outer box width, not the stored factor. For example,
            ' constructing with 1 gives PanelWidth 100 and Width 110, so this returns 1.1.
            Return Me.Width / 100
        End Get
        Set(value As Double)
            ' The product is converted to Integer when stored, so fractional pixel widths are
            ' rounded.
            Me.PanelWidth = value * 100
            Initalise()
            Me.Invalidate()
        End Set
    End Property

    Sub New(ByVal xsize As Double)
        Me.PanelSize = xsize
    End Sub

    Private Sub Initalise()
        ' The extra 10 pixels leave a 5-pixel margin on each side of the PictureBox placed at
        ' (5,5).
        Me.Width = PanelWidth + 10
        Me.Height = PanelWidth + 10

        diceimg = New PictureBox With {.Width = Me.PanelWidth, .Height = Me.PanelWidth, .Location = New Point(5, 5)}

        diceimg.BackgroundImageLayout = ImageLayout.Stretch
        Me.Controls.Add(diceimg)

        ' Drawing happens on the PictureBox, not on the group box, and goes through the dictionary
        ' lookup in diceimg_Paint.
        AddHandler diceimg.Paint, AddressOf diceimg_Paint
    End Sub

    Public Property DiceType As String
        Get
            Return _dicetype
        End Get
        Set(ByVal value As String)
            _dicetype = value
            ' This needs diceimg to exist, which holds once the constructor has run.
            diceimg.Invalidate()
        End Set
    End Property
    Public Sub Draw_d20(e As PaintEventArgs)
        Dim g1 = e.Graphics

        g1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim pts20 As PointF() = New PointF(5) {}
        ' PanelWidth / 2 is a Double rounded into an Integer centre. Vertices use x = ctr + r·sin
        ' θ and y = ctr − r·cos θ, so θ = 0 lies at the top centre and points advance clockwise.
        ' With ctr 50, the six points are (50,0), (93.3,25), (93.3,75), (50,100), (6.7,75) and
        ' (6.7,25).
        Dim ctr20 As Integer = Me.PanelWidth / 2
        ' Compute the points for the hexagon.
        For i = 0 To 5
            Dim theta As Double = Math.PI / 3 * i
            Dim x As Single = ctr20 + (ctr20) * Math.Sin(theta)
            Dim y As Single = ctr20 + (ctr20 * -1) * Math.Cos(theta)
            pts20(i) = New PointF(x, y)
        Next
        'lightblue
        Using xbrush = Me.dicebrush
            g1.FillPolygon(xbrush, pts20)
        End Using
        'black
        g1.DrawPolygon(Me.dicepen, pts20)
        'Draw the triangle inside the hexagon
        Dim tripts20 As PointF() = New PointF(2) {}
        ' The inner triangle uses half the radius. With ctr 50 it starts at (50,25), (71.65,62.5)
        ' and (28.35,62.5).
        Dim r_t20 As Double = ctr20 / 2
        For i = 0 To 2
            Dim theta = 2 * Math.PI / 3 * i
            Dim x = ctr20 + (r_t20) * Math.Sin(theta)
            Dim y = ctr20 + (r_t20 * -1) * Math.Cos(theta)
            tripts20(i) = New PointF(x, y)
        Next
        'Adjust the points a little
        tripts20(1).Y *= 1.1
        tripts20(2).Y *= 1.1
        Dim adj20 = tripts20(1).X * 0.08
        tripts20(1).X += adj20
        tripts20(2).X -= adj20
        tripts20(0).Y -= adj20

        g1.DrawPolygon(Me.dicepen, tripts20)
        'DRAW THE LINES INSIDE


        Dim list20 As New List(Of PointF())

        ' Each hexagon vertex is joined to the nearest triangle corner. The top and bottom
        ' vertices and the two upper side vertices share corners, which gives the faceted d20
        ' look.
        list20.Add({pts20(0), tripts20(0)})
        list20.Add({pts20(1), tripts20(0)})
        list20.Add({pts20(5), tripts20(0)})

        list20.Add({pts20(1), tripts20(1)})
        list20.Add({pts20(5), tripts20(2)})
        list20.Add({pts20(2), tripts20(1)})

        list20.Add({pts20(4), tripts20(2)})
        list20.Add({pts20(3), tripts20(1)})
        list20.Add({pts20(3), tripts20(2)})

        For Each pt In list20
            g1.DrawLine(Me.dicepen, pt(0), pt(1))
        Next

        ' The font scales with PanelSize. A box built with size 1 reads 1.1 here, so the font is
        ' Floor(22) = 22 points.
        Dim font20 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz20 = e.Graphics.MeasureString("20", font20)
        ' Centring subtracts half the measured text size from ctr. Scaling the result by 1.02 and
        ' 1.15 then nudges the label right and down toward the lower face.
        Dim text20 = New PointF((ctr20 - sz20.Width / 2) * 1.02, (ctr20 - sz20.Height / 2) * 1.15)

        g1.DrawString("20", font20, Brushes.Black, text20)
    End Sub
    Public Sub Draw_d12(e As PaintEventArgs)
        Dim g1 = e.Graphics
        g1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim pts12 As PointF() = New PointF(9) {}
        Dim ctr12 As Integer = Me.PanelWidth / 2
        ' The 3-pixel inset keeps the stroked outline inside the PictureBox.
        Dim r12 As Integer = ctr12 - 3
        ' Compute the points for the decagon.
        For i = 0 To 9
            Dim theta As Double = Math.PI / 5 * i
            Dim x As Single = ctr12 + r12 * Math.Sin(theta)
            Dim y As Single = ctr12 + (r12 * -1) * Math.Cos(theta)
            pts12(i) = New PointF(x, y)
        Next
        'lightblue
        Using xbrush = Me.dicebrush
            g1.FillPolygon(xbrush, pts12)
        End Using
        'black
        g1.DrawPolygon(Me.dicepen, pts12)

        'Compute the pentagon inside the decagon
        Dim pts12_inside As PointF() = New PointF(4) {}
        Dim r12_inside As Double = ctr12 / 2
        For i = 0 To 4
            ' The step π / 2.5 equals 2π/5, so pentagon vertex k sits at the same angle as decagon
            ' vertex 2k.
            Dim theta = Math.PI / 2.5 * i
            Dim x = ctr12 + (r12_inside) * Math.Sin(theta)
            Dim y = ctr12 + (r12_inside * -1) * Math.Cos(theta)
            pts12_inside(i) = New PointF(x, y)
        Next

        'Draw the pentagon
        g1.DrawPolygon(Me.dicepen, pts12_inside)
        'DRAW THE LINES INSIDE

        Dim list12 As New List(Of PointF())

        ' Because of that alignment, each spoke runs radially from every second decagon vertex to
        ' the pentagon corner at the same angle.
        list12.Add({pts12(0), pts12_inside(0)})
        list12.Add({pts12(2), pts12_inside(1)})
        list12.Add({pts12(4), pts12_inside(2)})
        list12.Add({pts12(6), pts12_inside(3)})
        list12.Add({pts12(8), pts12_inside(4)})

        For Each pt In list12
            g1.DrawLine(Me.dicepen, pt(0), pt(1))
        Next

        Dim font12 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz12 = e.Graphics.MeasureString("12", font12)
        Dim text12 = New PointF((ctr12 - sz12.Width / 2) * 1.02, (ctr12 - sz12.Height / 2) * 1.15)
        g1.DrawString("12", font12, Brushes.Black, text12)
    End Sub
    Public Sub Draw_d10(e As PaintEventArgs)
        Dim g10 = e.Graphics

        g10.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g10.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim pts10 As PointF() = New PointF(3) {}
        Dim ctr10 As Integer = Me.PanelWidth / 2
        ' With steps of π/2 from the top, the square stands on a corner as a diamond.
        Dim r10 As Integer = ctr10 - 5
        ' Compute the points for the square.
        For i = 0 To 3
            Dim theta As Double = Math.PI / 2 * i
            Dim x As Single = ctr10 + r10 * Math.Sin(theta)
            Dim y As Single = ctr10 + (r10 * -1) * Math.Cos(theta)
            pts10(i) = New PointF(x, y)
        Next
        'lightblue
        Using xbrush = Me.dicebrush
            g10.FillPolygon(xbrush, pts10)
        End Using
        'black
        g10.DrawPolygon(Me.dicepen, pts10)

        'Draw the diamond inside the square
        Dim pts10_inside As PointF() = New PointF(3) {}
        Dim r10_inside As Double = ctr10 / 2
        For i = 0 To 3
            Dim theta = Math.PI / 2 * i
            Dim x = ctr10 + (r10_inside) * Math.Sin(theta)
            Dim y = ctr10 + (r10_inside * -1) * Math.Cos(theta)
            pts10_inside(i) = New PointF(x, y)
        Next

        ' The inner diamond shares the outer top point. With ctr 50, its side corners rise from y
        ' 50 to 46 and its bottom rises from 75 to 60, forming a kite.
        pts10_inside(0) = pts10(0)
        pts10_inside(1).Y *= 0.92
        pts10_inside(3).Y *= 0.92
        pts10_inside(2).Y *= 0.8

        g10.DrawPolygon(Me.dicepen, pts10_inside)

        Dim list10 As New List(Of PointF())

        ' The outer right, bottom and left corners are joined to the matching kite corners.
        list10.Add({pts10(1), pts10_inside(1)})
        list10.Add({pts10(2), pts10_inside(2)})
        list10.Add({pts10(3), pts10_inside(3)})

        For Each pt In list10
            g10.DrawLine(Me.dicepen, pt(0), pt(1))
        Next


        '10
        Dim font10 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz10 = e.Graphics.MeasureString("10", font10)
        ' Subtracting four fifths of the text height rather than one half raises the label into
        ' the kite.
        Dim text10 = New PointF((ctr10 - sz10.Width / 2) * 1.02, (ctr10 - 4 * sz10.Height / 5) * 1.15)
        g10.DrawString("10", font10, Brushes.Black, text10)
    End Sub
    Public Sub Draw_d8(e As PaintEventArgs)
        Dim g8 = e.Graphics

        g8.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g8.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim pts8 As PointF() = New PointF(5) {}
        Dim ctr8 As Integer = Me.PanelWidth / 2
        ' The 7-pixel inset makes the d8 hexagon slightly smaller than the d20 one.
        Dim r8 As Integer = ctr8 - 7
        ' Compute the points for the hexagon.

        For i = 0 To 5
            Dim theta As Double = Math.PI / 3 * i
            Dim x As Single = ctr8 + r8 * Math.Sin(theta)
            Dim y As Single = ctr8 + (r8 * -1) * Math.Cos(theta)
            pts8(i) = New PointF(x, y)
        Next
        Using xbrush = Me.dicebrush
            g8.FillPolygon(xbrush, pts8)
        End Using

        'black
        g8.DrawPolygon(Me.dicepen, pts8)

        'd8
        Dim list8 As New List(Of PointF())

        ' Joining alternate vertices 0, 2 and 4 draws the upward-pointing triangular face.
        list8.Add({pts8(0), pts8(2)})
        list8.Add({pts8(2), pts8(4)})
        list8.Add({pts8(4), pts8(0)})

        For Each pt In list8
            g8.DrawLine(Me.dicepen, pt(0), pt(1))
        Next

        Dim font8 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz8 = e.Graphics.MeasureString("8", font8)
        ' Four sevenths of the text height keeps the label inside that central triangle.
        Dim text8 = New PointF((ctr8 - sz8.Width / 2) * 1.02, (ctr8 - (4 * sz8.Height / 7)) * 1.15)
        g8.DrawString("8", font8, Brushes.Black, text8)
    End Sub
    Public Sub Draw_d6(e As PaintEventArgs)
        Dim g6 = e.Graphics

        g6.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g6.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim pts6 As PointF() = New PointF(3) {}
        Dim ctr6 As Integer = Me.PanelWidth / 2
        ' The π/4 offset puts corners on the diagonals, which gives an axis-aligned square. Using
        ' +cos instead of −cos only mirrors the point order. With ctr 50 and r 45, the corners lie
        ' at 50 ± 31.8.
        Dim r6 As Integer = ctr6 - 5
        ' Compute the points for the square.
        For i = 0 To 3
            'Makes the square flat
            Dim theta = Math.PI / 2 * i + Math.PI / 4
            Dim x As Single = ctr6 + r6 * Math.Sin(theta)
            Dim y As Single = ctr6 + r6 * Math.Cos(theta)
            pts6(i) = New PointF(x, y)
        Next
        'lightblue
        Using xbrush = Me.dicebrush
            g6.FillPolygon(xbrush, pts6)
        End Using
        'black
        g6.DrawPolygon(Me.dicepen, pts6)
        '6
        Dim font6 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz6 = e.Graphics.MeasureString("6", font6)
        Dim text6 = New PointF((ctr6 - sz6.Width / 2) * 1.02, (ctr6 - sz6.Height / 2) * 1.15)
        g6.DrawString("6", font6, Brushes.Black, text6)
    End Sub
    Public Sub Draw_d4(e As PaintEventArgs)
        Dim g4 = e.Graphics

        g4.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g4.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim pts4 As PointF() = New PointF(2) {}
        Dim ctr4 As Integer = Me.PanelWidth / 2
        Dim r4 As Integer = ctr4 - 5
        ' Compute the points for the triangle.
        For i = 0 To 2
            Dim theta = 2 * Math.PI / 3 * i
            Dim x As Single = ctr4 + r4 * Math.Sin(theta)
            Dim y As Single = ctr4 + (r4 * -1) * Math.Cos(theta)
            pts4(i) = New PointF(x, y)
        Next

        ' The font is created before the shape is filled because the measured text width sets the
        ' inner radius.
        Dim font4 = New Font("Arial", CInt(Math.Floor(20 * Me.PanelSize)), FontStyle.Bold)
        Dim sz4 = e.Graphics.MeasureString("4", font4)
        Dim pts4_inside As PointF() = New PointF(2) {}
        ' The inner points lie on a circle of half the label width, so the spokes stop short of
        ' the centred "4".
        Dim r4_inside As Single = sz4.Width / 2
        For i = 0 To 2
            Dim theta = 2 * Math.PI / 3 * i
            Dim x As Single = ctr4 + r4_inside * Math.Sin(theta)
            Dim y As Single = ctr4 + r4_inside * -1 * Math.Cos(theta)
            pts4_inside(i) = New PointF(x, y)
        Next

        'lightblue
        Using xbrush = Me.dicebrush
            g4.FillPolygon(xbrush, pts4)
        End Using
        'black
        g4.DrawPolygon(Me.dicepen, pts4)

        Dim list4 As New List(Of PointF())

        ' Each outer corner is joined to the inner point at the same angle, and no inner polygon
        ' is drawn.
        list4.Add({pts4(0), pts4_inside(0)})
        list4.Add({pts4(1), pts4_inside(1)})
        list4.Add({pts4(2), pts4_inside(2)})

        For Each pt In list4
            g4.DrawLine(Me.dicepen, pt(0), pt(1))
        Next

        Dim text4 = New PointF((ctr4 - sz4.Width / 2) * 1.02, (ctr4 - sz4.Height / 2) * 1.15)
        g4.DrawString("4", font4, Brushes.Black, text4)
    End Sub

    Private Sub diceimg_Paint(sender As Object, e As PaintEventArgs)
        ' DiceType must exactly match a key of Dict_DiceDrawers before the picture first paints.
        ' Nothing or any other text throws KeyNotFoundException here.
        Me.Dict_DiceDrawers(Me.DiceType).Invoke(e)

    End Sub
End Class
