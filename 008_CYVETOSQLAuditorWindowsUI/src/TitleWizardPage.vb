' Paints a 100-pixel header band across the top of a wizard page. The band has a light grey fill,
' a vertically centred logo, and thin gradient strips along its top and bottom edges. In the
' designer it also draws red guide lines. Init sets the title text and gives the label the same
' grey as the band.
Option Compare Text

Imports FuelAdvance.Components.Windows.Wizards

Public Class TitleWizardPage

    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

#Region " Drawing Title "


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        'the rectangle
        Dim myBrush As New SolidBrush(Color.FromArgb(240, 241, 243))
        Dim myRectangle As New Rectangle(0, 0, Me.Width, 100)
        e.Graphics.FillRectangle(myBrush, myRectangle)
        myBrush.Dispose()

        'draw the image
        Dim myImage As Image = My.Resources.SQLAuditorMessageResource.SQLAuditorLogo
        Dim imageY As Integer
        ' VB "/" gives a Double that is rounded to Integer. A logo 81 pixels high gives 19/2 =
        ' 9.5, which rounds to 10. The logo is drawn at 183x82 whatever its real size.
        imageY = (100 - myImage.Height) / 2
        e.Graphics.DrawImage(myImage, 32, imageY, 183, 82)

        'draw the top line
        Dim myLBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, 2), Color.FromArgb(153, 153, 153), Color.FromArgb(115, 115, 115))
        Dim TopPen As Pen
        Dim myLGB As New Drawing2D.LinearGradientBrush(New Point(0, 98), New Point(Me.Width, 100), Color.FromArgb(255, 0, 0), Color.FromArgb(188, 3, 1))

        ' Each brush's Rectangle is the box between its two points. This fills a 2-pixel strip at
        ' y 0–2 and another at y 98–100.
        e.Graphics.FillRectangle(myLBrush, myLBrush.Rectangle)
        e.Graphics.FillRectangle(myLGB, myLGB.Rectangle)
        myLBrush.Dispose()
        myLGB.Dispose()

        ' The red lines sit 23 pixels in from each side, below the header. They appear only at
        ' design time as layout guides.
        If Me.DesignMode Then

            TopPen = New Pen(Color.Red)

            'backage markings
            e.Graphics.DrawLine(TopPen, 23, 100, 23, Me.Height)
            e.Graphics.DrawLine(TopPen, Me.Width - 23, 100, Me.Width - 23, Me.Height)
            TopPen.Dispose()

        End If


    End Sub

#End Region

#Region " Initialize "
    Private Sub Init()
        Me.lblBigTitle.Text = "Project File - Northwind"

        ' Uses the same colour as the band fill, so the label seems to sit on the header.
        Me.lblBigTitle.BackColor = Color.FromArgb(240, 241, 243)
    End Sub
#End Region


End Class
