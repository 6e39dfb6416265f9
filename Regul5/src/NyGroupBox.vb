Imports System.Windows.Forms
Imports System.Drawing

Public Class NyGroupBox
    Inherits GroupBox

    Private _borderColor As New Color

    Public Sub New()
        BorderColor = Color.Black 'default to black boarders
    End Sub

    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the base group box painting entirely: the border is drawn first, then the caption
    ''' area is filled with BackColor so the top border line is hidden behind the text.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        Dim mBounds As Rectangle
        Dim tBounds As Rectangle
        Dim tSize As Size

        tSize = TextRenderer.MeasureText(Text, Font) 'get the size of your groupbox text

        mBounds = ClientRectangle
        ' Starting the border half a text height down, e.g. height 14 gives Y+7 and Height-7, runs
        ' the top edge through the caption's middle.
        mBounds.Y = CInt(mBounds.Y + tSize.Height / 2)
        mBounds.Height = CInt(mBounds.Height - tSize.Height / 2)


        'paint your border
        ControlPaint.DrawBorder(e.Graphics, mBounds, BorderColor, ButtonBorderStyle.Solid)

        'position your text

        tBounds = ClientRectangle
        ' The caption sits 6 pixels in from the left, sized exactly to the measured text.
        tBounds.X = tBounds.X + 6
        tBounds.Width = tSize.Width
        tBounds.Height = tSize.Height

        'clear text background
        Using backBrush As New SolidBrush(BackColor)
            e.Graphics.FillRectangle(backBrush, tBounds)
        End Using

        'paint your text 
        Using textBrush As New SolidBrush(ForeColor)
            e.Graphics.DrawString(Text, Font, textBrush, tBounds)
        End Using


    End Sub

End Class
