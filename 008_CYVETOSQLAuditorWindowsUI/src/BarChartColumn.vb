' Provides a grid column that builds bar-chart cells from its two fill colors and keeps those
' colors when the column is cloned.
Option Compare Text

Imports System.Windows.Forms

Public Class BarChartColumn
    Inherits DataGridViewColumn

    Private _cellTemplate As DataGridViewCell

    ''' <summary>
    ''' Both fill colors start as red until a caller sets them.
    ''' </summary>
    Private _fillFromColor As Color = Color.Red

    Private _fillToColor As Color = Color.Red

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            ' Once a template has been assigned it is returned as is, so later color changes no
            ' longer reach it through this getter.
            If (Me._cellTemplate IsNot Nothing) Then
                Return Me._cellTemplate
            End If
            ' With no assigned template, each read builds a new cell from the colors current at
            ' that moment.
            Return New BarChartCell(Me.FillFromColor, Me.FillToColor)
        End Get
        Set(ByVal value As DataGridViewCell)
            Me._cellTemplate = value
        End Set
    End Property

    Public Property FillFromColor() As Color
        Get
            Return Me._fillFromColor
        End Get
        Set(ByVal value As Color)
            Me._fillFromColor = value
        End Set
    End Property

    Public Property FillToColor() As Color
        Get
            Return Me._fillToColor
        End Get
        Set(ByVal value As Color)
            Me._fillToColor = value
        End Set
    End Property

    Public Overrides Function Clone() As Object
        ' The fill colors are copied explicitly after the base clone so the copy keeps the same
        ' colors.
        Dim col As BarChartColumn = DirectCast(MyBase.Clone(), BarChartColumn)
        col.FillFromColor = Me.FillFromColor
        col.FillToColor = Me.FillToColor
        Return col
    End Function

End Class
