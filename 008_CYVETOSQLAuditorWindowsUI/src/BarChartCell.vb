Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Draws the cell value as a two-band gradient bar with its number centred over it. Values above
''' 0 up to 100 get a bar, -2 shows "Loading...", other negatives show nothing, and anything else
''' shows zero.
''' </summary>
Public Class BarChartCell : Inherits DataGridViewImageCell
#Region "Class Member Declarations"
  Dim _fillFromColor As Color
  Dim _fillToColor As Color
#End Region    

#Region "Constructors"
  ''' <summary>
  ''' The base Clone recreates the cell through this parameterless constructor, which leaves both
  ''' colors empty.
  ''' </summary>
  Public Sub New()
    MyBase.new()
  End Sub

  Public Sub New(ByVal fromColor As Color, ByVal toColor As Color)
    Me.FillFromColor = fromColor
    Me.FillToColor = toColor
  End Sub
#End Region

#Region "Public Properties"
  Public Property FillFromColor() As Color
    Get
      Return _fillFromColor
    End Get
    Set(ByVal Value As Color)
      Me._fillFromColor = Value
    End Set
  End Property

  Public Property FillToColor() As Color
    Get
      Return _fillToColor
    End Get
    Set(ByVal Value As Color)
      Me._fillToColor = Value
    End Set
  End Property
#End Region

#Region "Public Functions / Sub Routines"
  Public Overrides Function Clone() As Object
    ' The base clone does not carry the two fill colors, so they are copied by hand. Otherwise
    ' cells cloned from a template would lose them.
    Dim myClone As BarChartCell = CType(MyBase.Clone(), BarChartCell)
    myClone.FillFromColor = Me.FillFromColor
    myClone.FillToColor = Me.FillToColor
    Return myClone
  End Function
#End Region

#Region "Protected Funcitons / Sub Routines"
  ''' <summary>
  ''' The cell must belong to a column and a row, because the bitmap is sized from them. A Nothing
  ''' value converts to 0 and is drawn as zero.
  ''' </summary>
  Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
    '------------------------------------------------------------
    ' Initialize bitmap and other variables
    '------------------------------------------------------------
    ' Instant bitmap to draw to
    Dim bitmap As Bitmap = New Bitmap(OwningColumn.Width, OwningRow.Height)

    ' Sets the color gradient depending on wether the cell is selected
    ' or not and get point value from the cell so that we can size the 
    ' bar and centered text appropriately
    Dim fillFrom As Color = FillFromColor
    Dim fillTo As Color = FillToColor
    If Me.Selected Then
      ' An alpha of 100 out of 255 lets the selection background show through the bar.
      fillFrom = Color.FromArgb(100, FillFromColor.R, FillFromColor.G, FillFromColor.B)
      fillTo = Color.FromArgb(100, FillToColor.R, FillToColor.G, FillToColor.B)
    End If
    Dim graphic As Graphics = Graphics.FromImage(bitmap)
    Dim doubleValue As Double = Convert.ToDouble(value)
    Dim strFormat As StringFormat = New StringFormat

    ' Centers text and adds ellipsis when too long
    strFormat.Alignment = StringAlignment.Center
    strFormat.LineAlignment = StringAlignment.Center
    strFormat.Trimming = StringTrimming.EllipsisCharacter
    strFormat.FormatFlags = StringFormatFlags.MeasureTrailingSpaces

    '------------------------------------------------------------
    ' Draw only if 0 < value <= 100
    '------------------------------------------------------------
    ' If within the parameters then fill in bitmap
    ' Two rectangles to represent each point value
    Dim thisWidth As Integer
    Dim halfHeight As Integer
    Dim drawRectangle As Rectangle
    Dim fillRectangle As Rectangle
    Dim outerRectangle As Rectangle
    Dim textRectangle As Rectangle

    ' NaN fails both tests, and values above 100 do too, so both fall through to the zero
    ' display below.
    If doubleValue > 0 AndAlso doubleValue <= 100 Then
      ' Set width of rectangle to be used
      ' Set defaults for x, y, width and height of rectangle
      thisWidth = CInt(doubleValue * bitmap.Width)

      ' Ensure that a width of at least 1 is being passed to the cell
      If thisWidth < 1 Then
        ' CInt rounds half to even, so a tiny value can give 0. It is raised to 1 here, then
        ' made even below.
        thisWidth = 1
      End If

      ' If the width is an odd number, then increment by 1
      ' Ensures an equal sized bar from white space
      If thisWidth Mod 2 = 1 Then
        thisWidth += 1
      End If

      ' If the width is greater than 4 then reduce by 4
      ' Ensures a contrasting border for the filled bar
      If thisWidth > 4 Then
        ' Example: value 0.5 in a 100-pixel column gives 50, which is already even, so the bar
        ' ends up 46 wide.
        thisWidth -= 4
      End If
      ' The area between the 1-pixel edges is split into two bands. Example: height 22 gives 10.
      ' Convert.ToInt32 also rounds half to even, so height 23 gives 10 as well.
      halfHeight = Convert.ToInt32((bitmap.Height - 2) / 2)
      fillRectangle = New Rectangle(2, 1, thisWidth, halfHeight)
      textRectangle = New Rectangle(2, halfHeight + 1, thisWidth, halfHeight)

      outerRectangle = New Rectangle(1, 1, thisWidth + 1, bitmap.Height - 1)
      drawRectangle = New Rectangle(2, 2, bitmap.Width - 4, bitmap.Height - 4)

      ' Clear background, draw bar and outline
      Using backBrush As New SolidBrush(cellStyle.BackColor)
        graphic.FillRectangle(backBrush, drawRectangle)
      End Using
      ' The outline uses the unfaded color, so it stays solid while the cell is selected.
      Using outlinePen As New Pen(FillFromColor)
        graphic.DrawRectangle(outlinePen, outerRectangle)
      End Using
      ' The lower band runs its gradient in reverse, so the two bands mirror each other.
      Dim toBrush As LinearGradientBrush = New LinearGradientBrush(textRectangle, fillTo, fillFrom, LinearGradientMode.Vertical)
      graphic.FillRectangle(toBrush, textRectangle)
      toBrush.Dispose()
      Dim fromBrush As LinearGradientBrush = New LinearGradientBrush(fillRectangle, fillFrom, fillTo, LinearGradientMode.Vertical)
      graphic.FillRectangle(fromBrush, fillRectangle)
      fromBrush.Dispose()

      '--------------------------------------------
      ' Sets the graphic quality to the highest
      '--------------------------------------------
      graphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

      '--------------------------------------------
      ' Define value text
      '--------------------------------------------
      Dim mValueText As String = doubleValue.ToString

      '--------------------------------------------
      ' If the cell style formatting is not nothing
      ' then set that as the valueText to draw
      '--------------------------------------------
      If Not String.IsNullOrEmpty(cellStyle.Format) Then
        mValueText = doubleValue.ToString(cellStyle.Format)
      End If

      '--------------------------------------------
      ' Draw the text onto the cell bitmap
      '--------------------------------------------
      Using textBrush As New SolidBrush(cellStyle.ForeColor)
        graphic.DrawString(mValueText, cellStyle.Font, textBrush, drawRectangle, strFormat)
      End Using

    Else
      ' If out of range just draw a rectangle
      drawRectangle = New Rectangle(2, 2, bitmap.Width - 4, bitmap.Height - 4)
      Using rangeBrush As New SolidBrush(fillFrom)
        graphic.FillRectangle(rangeBrush, drawRectangle)
      End Using

      ' Fill outside of range with blank values
      Dim rectangle As Rectangle = New Rectangle(0, 0, OwningColumn.Width, OwningRow.Height)
      If Me.Selected Then
        Using selectionBrush As New SolidBrush(cellStyle.SelectionBackColor)
          graphic.FillRectangle(selectionBrush, rectangle)
        End Using
      Else
        Using backBrush As New SolidBrush(cellStyle.BackColor)
          graphic.FillRectangle(backBrush, rectangle)
        End Using
      End If

      '--------------------------------------------
      ' Set the cell value to loading
      '--------------------------------------------
      If doubleValue < 0 Then
        ' Only -2 means loading; any other negative value leaves the cell blank.
        If doubleValue = -2 Then
          Using loadingBrush As New SolidBrush(FillFromColor)
            graphic.DrawString("Loading...", cellStyle.Font, loadingBrush, rectangle, strFormat)
          End Using
        End If

      Else
        ' With an empty Format this draws "0".
        Using textBrush As New SolidBrush(cellStyle.ForeColor)
          graphic.DrawString(0R.ToString(cellStyle.Format), cellStyle.Font, textBrush, rectangle, strFormat)
        End Using
      End If
    End If

    '------------------------------------------------------------
    ' Return bitmap so it draws in the cell
    '------------------------------------------------------------
    strFormat.Dispose()
    graphic.Dispose()
    Return bitmap

  End Function
#End Region
End Class
