''' <summary>
''' One node of the job tree: the menu row of qryMenuLevel1 or qryMenuLevel2 that the node shows.
''' </summary>
Public Class TaskInfo
    Public MenuID As Integer
    Public MenuName As String
    Public Category As String
    Public Description As String
    Public ImageListIndex As Integer
    Public LastSelected As Boolean
    Public ParentMenuID As Integer
    Public URL As String = String.Empty
    Public UrlVisited As Boolean
End Class
