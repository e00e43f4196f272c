'----------------------------------------------------------------------------------------------
' Stand-in for the outside label control ActiveDev.ADLabelEx, which can't be had here: a Label
' with the members the suite sets. TextTrimming and TextWrap govern how the text is drawn,
' AutoHeight fits the height to the text, and while Flash is True the label blinks between its
' own colours and FlashForeColor / FlashBackColor (an empty FlashBackColor keeps BackColor).
'----------------------------------------------------------------------------------------------
Imports System.ComponentModel

Namespace ActiveDev

    Public Class ADLabelEx
        Inherits Label

        Private m_TextTrimming As StringTrimming = StringTrimming.None
        Private m_TextWrap As Boolean = True
        Private m_AutoHeight As Boolean = False
        Private m_Flash As Boolean = False
        Private m_FlashForeColor As Color = Color.Red
        Private m_FlashBackColor As Color = Color.Empty
        Private m_FlashAn As Boolean = False
        Private WithEvents FlashTimer As New Timer With {.Interval = 500}

        <DefaultValue(GetType(StringTrimming), "None")>
        Public Property TextTrimming As StringTrimming
            Get
                Return m_TextTrimming
            End Get
            Set(value As StringTrimming)
                m_TextTrimming = value
                Invalidate()
            End Set
        End Property

        <DefaultValue(True)>
        Public Property TextWrap As Boolean
            Get
                Return m_TextWrap
            End Get
            Set(value As Boolean)
                m_TextWrap = value
                HoeheAnpassen()
                Invalidate()
            End Set
        End Property

        <DefaultValue(False)>
        Public Property AutoHeight As Boolean
            Get
                Return m_AutoHeight
            End Get
            Set(value As Boolean)
                m_AutoHeight = value
                HoeheAnpassen()
            End Set
        End Property

        <DefaultValue(False)>
        Public Property Flash As Boolean
            Get
                Return m_Flash
            End Get
            Set(value As Boolean)
                m_Flash = value
                m_FlashAn = False
                FlashTimer.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property FlashForeColor As Color
            Get
                Return m_FlashForeColor
            End Get
            Set(value As Color)
                m_FlashForeColor = value
                Invalidate()
            End Set
        End Property

        Public Property FlashBackColor As Color
            Get
                Return m_FlashBackColor
            End Get
            Set(value As Color)
                m_FlashBackColor = value
                Invalidate()
            End Set
        End Property

        Private Sub FlashTimer_Tick(sender As Object, e As EventArgs) Handles FlashTimer.Tick
            m_FlashAn = Not m_FlashAn
            Invalidate()
        End Sub

        '---- Schrift nach TextAlign, TextTrimming und TextWrap
        Private Function Format() As StringFormat
            Dim sf As New StringFormat
            Select Case TextAlign
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : sf.Alignment = StringAlignment.Near
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : sf.Alignment = StringAlignment.Center
                Case Else : sf.Alignment = StringAlignment.Far
            End Select
            Select Case TextAlign
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : sf.LineAlignment = StringAlignment.Near
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : sf.LineAlignment = StringAlignment.Center
                Case Else : sf.LineAlignment = StringAlignment.Far
            End Select
            sf.Trimming = m_TextTrimming
            If Not m_TextWrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
            If UseMnemonic Then sf.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
            Return sf
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim vorne As Color = ForeColor
            If m_Flash And m_FlashAn Then
                vorne = m_FlashForeColor
                If Not m_FlashBackColor.IsEmpty Then
                    Using b As New SolidBrush(m_FlashBackColor)
                        e.Graphics.FillRectangle(b, ClientRectangle)
                    End Using
                End If
            End If
            If Not Enabled Then vorne = SystemColors.GrayText
            Using b As New SolidBrush(vorne), sf As StringFormat = Format()
                e.Graphics.DrawString(Text, Font, b, New RectangleF(Padding.Left, Padding.Top, ClientSize.Width - Padding.Horizontal, ClientSize.Height - Padding.Vertical), sf)
            End Using
        End Sub

        '---- AutoHeight: Höhe nach dem Text bei gegebener Breite
        Private Sub HoeheAnpassen()
            If Not m_AutoHeight Or AutoSize Then Exit Sub
            Using g As Graphics = CreateGraphics(), sf As StringFormat = Format()
                Dim breite As Integer = Math.Max(1, ClientSize.Width - Padding.Horizontal)
                Dim groesse As SizeF = g.MeasureString(If(Text = "", " ", Text), Font, breite, sf)
                Height = CInt(Math.Ceiling(groesse.Height)) + Padding.Vertical + (Height - ClientSize.Height)
            End Using
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            HoeheAnpassen()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            HoeheAnpassen()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If m_AutoHeight Then HoeheAnpassen()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then FlashTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
