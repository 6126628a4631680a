Imports System.Windows.Forms
Imports System.Drawing

' *** Custom Group Box Class *** >>>>>>>>>>

Public Class SwGroupBox
    Inherits GroupBox

    Public Property BorderColor As Color = Color.FromArgb(197, 197, 197)
    Public Property BorderWidth As Integer = 3
    Public Property BorderCorner As Integer = 10

    Public Sub New()
        ' UserPaint stops GroupBox from drawing its own frame and caption, so OnPaint must
        ' draw both. ResizeRedraw repaints the whole control on resize so corners are not left
        ' stale.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        DoPaint(e)
    End Sub

    Public Sub DoPaint(ByVal e As PaintEventArgs)
        '                                       CALCULATE and DEFINE ALL POINTS and RECTANGLES

        'Group text font format and bounds rectangle
        Dim FormatFont As Font = New Font(Me.Font, FontStyle.Bold)

        'Group text measurements
        Dim FormatSize As Size = TextRenderer.MeasureText(Me.Text, FormatFont)

        'OverAll rectangle, also a perimetre rectangle is included
        'Perimetre rectangle is avoiden by empty height and width of 1
        Dim GBAppRec As Rectangle = Me.ClientRectangle
        GBAppRec.Width -= 1
        GBAppRec.Height -= 1

        'DisplayRectangle - which atributes are changed : Location (X,Y), Size (Width, Height)
        Dim GBDispRec As Rectangle = Me.DisplayRectangle
        ' Moves the frame up 10 pixels into the caption band and lengthens it 13, so the
        ' caption sits on the top line.
        GBDispRec.Y -= 10
        GBDispRec.Height += 13



        '                                                       DrawLine and DrawArc points

        Dim BordCorn = BorderCorner


        Dim BorderY As Integer
        Dim BorderX As Integer
        ' With the default width 3, BorderY is 1 and BorderX 2, so the frame moves 2 left and
        ' widens by 5.
        BorderY = Math.Floor(BorderWidth / 2)
        BorderX = 3 - BorderY

        GBDispRec.X -= BorderX
        GBDispRec.Width += 6 - BorderY

        Dim pen As New Pen(BorderColor, BorderWidth)
        Dim TLX As Integer = GBDispRec.X
        Dim TLXC As Integer = GBDispRec.X + BordCorn
        Dim TRX As Integer = GBDispRec.X + GBDispRec.Width - BordCorn
        ' Corner boxes are twice the corner size and end on the last pixel. X 0, width 100 and
        ' corner 10 give boxes at 0 and 79, and the right line at 99.
        Dim TRXC As Integer = GBDispRec.X + GBDispRec.Width - 1 - BordCorn * 2
        Dim TRXE As Integer = GBDispRec.X + GBDispRec.Width - 1

        Dim TLY As Integer = GBDispRec.Y
        Dim TLYC As Integer = GBDispRec.Y + BordCorn
        Dim [TRY] As Integer = GBDispRec.Y + GBDispRec.Height - BordCorn
        Dim TRYC As Integer = GBDispRec.Y + GBDispRec.Height - 1 - BordCorn * 2
        Dim TRYE As Integer = GBDispRec.Y + GBDispRec.Height - 1

        'top
        e.Graphics.DrawLine(pen, New Point(TLXC, TLY), New Point(TRX, TLY))
        e.Graphics.DrawArc(pen, New Rectangle(TRXC, TLY, BordCorn * 2, BordCorn * 2), 270, 90)
        'right
        e.Graphics.DrawLine(pen, New Point(TRXE, TLYC), New Point(TRXE, [TRY]))
        e.Graphics.DrawArc(pen, New Rectangle(TRXC, TRYC, BordCorn * 2, BordCorn * 2), 0, 90)
        'bellow
        e.Graphics.DrawLine(pen, New Point(TRX, TRYE), New Point(TLXC, TRYE))
        e.Graphics.DrawArc(pen, New Rectangle(TLX, TRYC, BordCorn * 2, BordCorn * 2), 90, 90)
        'left
        e.Graphics.DrawLine(pen, New Point(TLX, [TRY]), New Point(TLX, TLYC))
        e.Graphics.DrawArc(pen, New Rectangle(TLX, TLY, BordCorn * 2, BordCorn * 2), 180, 90)

        'Dispose pem object
        pen.Dispose()

        '                        Text format and DrawString

        'Text format rectangle
        Dim textRec As Rectangle = GBDispRec
        ' Filled with BackColor after the border is drawn, so it covers the top line behind
        ' the caption. The width adds 5 for padding.
        textRec.X += 6
        textRec.Y -= 6
        textRec.Width = FormatSize.Width + 5
        textRec.Height = FormatSize.Height

        'Backgound for format rectangle
        Using backBrush As New SolidBrush(Me.BackColor)
            e.Graphics.FillRectangle(
                           backBrush,
                           textRec
                           )
        End Using

        'Text format
        textRec.X += 2
        Using textBrush As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(
                          Me.Text,
                          FormatFont,
                          textBrush,
                          textRec
                          )
        End Using
        'Dispose font object
        FormatFont.Dispose()
    End Sub


End Class
