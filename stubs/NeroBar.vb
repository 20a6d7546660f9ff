' Stand-in for the outside control library JCS.Components (its NeroBar progress bar), which no
' package registry serves. Only the members that aEncoder uses: it draws Value against MaxValue,
' in Segment1Color up to Segment2StartThreshold and in Segment2Color from there on, with the
' percentage written at TextAlign.
Namespace Global.JCS.Components
    Public Class NeroBar
        Inherits System.Windows.Forms.UserControl

        Public Enum NeroBarColorChangeModes
            Segment2Only
        End Enum
        Public Enum NeroBarPercentageCalculationModes
            ValueAndSegment2StartThreshold
        End Enum
        Public Enum NeroBarSegments
            Two
        End Enum

        Dim mMaxValue As Integer = 100
        Dim mValue As Integer
        Dim mThreshold As Integer
        Dim mSegment1Color As Color = SystemColors.ButtonFace
        Dim mSegment2Color As Color = Color.Green
        Dim mTextAlign As ContentAlignment = ContentAlignment.MiddleCenter

        Public Property ColorChangeMode As NeroBarColorChangeModes
        Public Property PercentageBasedOn As NeroBarPercentageCalculationModes
        Public Property SegmentCount As NeroBarSegments
        Public Property DrawThresholds As Boolean

        Public Sub New()
            Me.DoubleBuffered = True
            Me.ResizeRedraw = True
        End Sub

        Public Property MaxValue As Integer
            Get
                Return mMaxValue
            End Get
            Set(ByVal value As Integer)
                mMaxValue = value
                Me.Invalidate()
            End Set
        End Property

        ' ffmpeg's time can pass the rounded duration, so a Value past MaxValue is kept and drawn
        ' as a full bar.
        Public Property Value As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Segment2StartThreshold As Integer
            Get
                Return mThreshold
            End Get
            Set(ByVal value As Integer)
                mThreshold = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Segment1Color As Color
            Get
                Return mSegment1Color
            End Get
            Set(ByVal value As Color)
                mSegment1Color = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Segment2Color As Color
            Get
                Return mSegment2Color
            End Get
            Set(ByVal value As Color)
                mSegment2Color = value
                Me.Invalidate()
            End Set
        End Property

        Public Property TextAlign As ContentAlignment
            Get
                Return mTextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                mTextAlign = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The filled part in pixels for a value, never past the bar's width.
        ''' </summary>
        Private Function Ancho(ByVal valor As Integer) As Integer
            If mMaxValue <= 0 Or valor <= 0 Then Return 0
            Return CInt(Math.Min(valor, mMaxValue) / mMaxValue * (Me.ClientSize.Width - 2))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim alto As Integer = Me.ClientSize.Height - 2
            Dim lleno As Integer = Ancho(mValue)
            Dim corte As Integer = Math.Min(lleno, Ancho(mThreshold))
            Using b1 As New SolidBrush(mSegment1Color), b2 As New SolidBrush(mSegment2Color)
                e.Graphics.FillRectangle(b1, 1, 1, corte, alto)
                e.Graphics.FillRectangle(b2, 1 + corte, 1, lleno - corte, alto)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
            ' ContentAlignment is &H1, &H2, &H4 (left, centre, right) for the top row, shifted four
            ' bits for the middle row (&H10 to &H40) and eight for the bottom row (&H100 to &H400).
            Dim alinea As Integer = CInt(mTextAlign)
            Using formato As New StringFormat(), pincel As New SolidBrush(Me.ForeColor)
                formato.Alignment = If((alinea And &H111) <> 0, StringAlignment.Near, If((alinea And &H222) <> 0, StringAlignment.Center, StringAlignment.Far))
                formato.LineAlignment = If(alinea < &H10, StringAlignment.Near, If(alinea < &H100, StringAlignment.Center, StringAlignment.Far))
                Dim porcentaje As Integer = If(mMaxValue <= 0, 0, CInt(Math.Min(Math.Max(mValue, 0), mMaxValue) * 100.0 / mMaxValue))
                e.Graphics.DrawString(porcentaje.ToString() + "%", Me.Font, pincel, Me.ClientRectangle, formato)
            End Using
        End Sub
    End Class
End Namespace
