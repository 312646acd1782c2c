''' <summary>
''' Shows the readings of one loop, with no way to read them back. Each write-only property pushes a
''' string or image straight onto a designer-created label or button. Fault puts text in a tooltip
''' on the title label. The tooltip's Popup and Draw handlers both use ToolTipFont, so the size
''' measured in Popup matches the text drawn in Draw.
''' </summary>
Public Class LoopStatusUC
    ''' <summary>
    ''' This is shared by the Popup handler, which measures the text, and the Draw handler, which
    ''' paints it. If the font in one changes and the other does not, the text gets clipped or the
    ''' tooltip has extra space.
    ''' </summary>
    Dim ToolTipFont As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property
    Public WriteOnly Property TitleColor() As Color
        Set(ByVal value As Color)
            lblTitle.BackColor = value
        End Set
    End Property
    Public WriteOnly Property Vin() As String
        Set(ByVal value As String)
            lblVin.Text = value
        End Set
    End Property
    Public WriteOnly Property Iin() As String
        Set(ByVal value As String)
            lblIin.Text = value
        End Set
    End Property
    Public WriteOnly Property Vout() As String
        Set(ByVal value As String)
            lblVout.Text = value
        End Set
    End Property
    Public WriteOnly Property Iout() As String
        Set(ByVal value As String)
            lblIout.Text = value
        End Set
    End Property
    Public WriteOnly Property Vcc() As String
        Set(ByVal value As String)
            lblVcc.Text = value
        End Set
    End Property
    Public WriteOnly Property Temp() As String
        Set(ByVal value As String)
            lblTemp.Text = value
        End Set
    End Property
    Public WriteOnly Property PowerImage() As Image
        Set(ByVal value As Image)
            btnPower.Image = value
        End Set
    End Property
    ''' <summary>
    ''' The fault text is shown only when the pointer hovers over the title label. Setting it
    ''' replaces any earlier text.
    ''' </summary>
    Public WriteOnly Property Fault() As String
        Set(ByVal value As String)
            ToolTip1.SetToolTip(lblTitle, value)
        End Set
    End Property
    Public WriteOnly Property VinImage() As Image
        Set(ByVal value As Image)
            lblVin.Image = value
        End Set
    End Property
    Public WriteOnly Property IinImage() As Image
        Set(ByVal value As Image)
            lblIin.Image = value
        End Set
    End Property
    Public WriteOnly Property VccImage() As Image
        Set(ByVal value As Image)
            lblVcc.Image = value
        End Set
    End Property
    Public WriteOnly Property VoutImage() As Image
        Set(ByVal value As Image)
            lblVout.Image = value
        End Set
    End Property
    Public WriteOnly Property IoutImage() As Image
        Set(ByVal value As Image)
            lblIout.Image = value
        End Set
    End Property
    Public WriteOnly Property TempImage() As Image
        Set(ByVal value As Image)
            lblTemp.Image = value
        End Set
    End Property
    ''' <summary>
    ''' Paints the tooltip background and border, then writes the text in black in ToolTipFont
    ''' inside the bounds that Popup set.
    ''' </summary>
    Private Sub ToolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        e.DrawBackground()
        e.DrawBorder()
        e.Graphics.DrawString(e.ToolTipText, ToolTipFont, Brushes.Black, e.Bounds)
    End Sub

    ''' <summary>
    ''' Makes the tooltip exactly the size of its text as measured in ToolTipFont, so the bold
    ''' 12-point text fits when Draw renders it.
    ''' </summary>
    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), ToolTipFont)
    End Sub
End Class
