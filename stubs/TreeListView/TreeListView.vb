' Stand-in for the control CommonTools.TreeListView ("TreeView with Columns"), which no package
' registry serves here. It draws a header with the column captions and each expanded node as a
' row: indented by its depth, with a plus/minus mark, its image and its column texts. Only the
' members that Temp and Stress calls are here.
Imports System.Drawing
Imports System.Windows.Forms

Public Class TreeListColumn
    Public Property FieldName As String
    Public Property Caption As String
    Public Property Width As Integer = 50
    ' AutoSize columns share the width that the others leave, in proportion to AutoSizeRatio.
    Public Property AutoSize As Boolean
    Public Property AutoSizeMinSize As Integer
    Public Property AutoSizeRatio As Single = 100

    Public Sub New(ByVal fieldName As String, ByVal caption As String)
        Me.FieldName = fieldName
        Me.Caption = caption
    End Sub
End Class

Public Class RowSetting
    Public Property HeaderWidth As Integer
End Class

Public Class ViewSetting
    Public Property BorderStyle As BorderStyle = BorderStyle.None
    Public Property ShowPlusMinus As Boolean = True
End Class

Public Class Node
    Private ReadOnly Texts As New Dictionary(Of Integer, String)
    Public ReadOnly Property Nodes As New NodeCollection
    Public Property ImageId As Integer = -1
    Public Property Expanded As Boolean

    Public Sub New(ByVal text As String)
        Texts(0) = text
    End Sub

    ''' <summary>The text of a column: Nodes(0)(1) is the second column of that row.</summary>
    Default Public Property Item(ByVal column As Integer) As String
        Get
            Dim text As String = Nothing
            Texts.TryGetValue(column, text)
            Return text
        End Get
        Set(ByVal value As String)
            Texts(column) = value
        End Set
    End Property

    Public Sub ExpandAll()
        Expanded = True
        For Each child As Node In Nodes
            child.ExpandAll()
        Next
    End Sub
End Class

Public Class NodeCollection
    Inherits List(Of Node)

    Public Overloads Function Add(ByVal text As String) As Node
        Dim added As New Node(text)
        Add(added)
        Return added
    End Function
End Class

Public Class TreeListView
    Inherits Control
    Implements System.ComponentModel.ISupportInitialize

    Private Const Indent As Integer = 16

    Public ReadOnly Property Columns As New List(Of TreeListColumn)
    Public ReadOnly Property Nodes As New NodeCollection
    Public ReadOnly Property RowOptions As New RowSetting
    Public ReadOnly Property ViewOptions As New ViewSetting
    Public Property Images As ImageList
    ''' <summary>
    ''' MultiSelect is only stored. This stub handles no mouse input, selection or scrolling: a
    ''' click neither selects a row nor expands or collapses a node, and rows below the bottom edge
    ''' are cut off. The real control does all of these.
    ''' </summary>
    Public Property MultiSelect As Boolean

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BackColor = SystemColors.Window
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Private ReadOnly Property RowHeight As Integer
        Get
            Return Math.Max(Font.Height + 4, 18)
        End Get
    End Property

    ''' <summary>The width of each column: fixed ones keep theirs, AutoSize ones share the rest.</summary>
    Private Function ColumnWidths() As Integer()
        Dim widths(Columns.Count - 1) As Integer
        Dim free As Integer = ClientSize.Width - RowOptions.HeaderWidth
        Dim ratios As Single = 0
        For Each c As TreeListColumn In Columns
            If c.AutoSize Then ratios += c.AutoSizeRatio Else free -= c.Width
        Next
        For i As Integer = 0 To Columns.Count - 1
            Dim c As TreeListColumn = Columns(i)
            widths(i) = If(c.AutoSize And ratios > 0, Math.Max(c.AutoSizeMinSize, CInt(free * c.AutoSizeRatio / ratios)), c.Width)
        Next
        Return widths
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim widths As Integer() = ColumnWidths()
        Dim x As Integer = RowOptions.HeaderWidth
        For i As Integer = 0 To Columns.Count - 1
            Dim cell As New Rectangle(x, 0, widths(i), RowHeight)
            g.FillRectangle(SystemBrushes.Control, cell)
            g.DrawRectangle(SystemPens.ControlDark, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
            TextRenderer.DrawText(g, Columns(i).Caption, Font, cell, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            x += widths(i)
        Next
        Dim y As Integer = RowHeight
        DrawNodes(g, Nodes, 0, widths, y)
        If ViewOptions.BorderStyle <> BorderStyle.None Then
            ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End If
    End Sub

    Private Sub DrawNodes(ByVal g As Graphics, ByVal list As NodeCollection, ByVal depth As Integer, ByVal widths As Integer(), ByRef y As Integer)
        For Each n As Node In list
            Dim x As Integer = RowOptions.HeaderWidth + depth * Indent
            If ViewOptions.ShowPlusMinus And n.Nodes.Count > 0 Then
                Dim box As New Rectangle(x + 3, y + (RowHeight - 9) \ 2, 8, 8)
                g.DrawRectangle(SystemPens.ControlDarkDark, box)
                g.DrawLine(SystemPens.ControlText, box.Left + 2, box.Top + 4, box.Right - 2, box.Top + 4)
                If Not n.Expanded Then g.DrawLine(SystemPens.ControlText, box.Left + 4, box.Top + 2, box.Left + 4, box.Bottom - 2)
            End If
            x += Indent
            If Images IsNot Nothing AndAlso n.ImageId >= 0 AndAlso n.ImageId < Images.Images.Count Then
                g.DrawImage(Images.Images(n.ImageId), x, y + (RowHeight - Images.ImageSize.Height) \ 2)
                x += Images.ImageSize.Width + 2
            End If
            Dim left As Integer = RowOptions.HeaderWidth
            For i As Integer = 0 To widths.Length - 1
                Dim start As Integer = If(i = 0, x, left)
                Dim cell As New Rectangle(start, y, left + widths(i) - start, RowHeight)
                TextRenderer.DrawText(g, n(i), Font, cell, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                left += widths(i)
            Next
            y += RowHeight
            If n.Expanded Then DrawNodes(g, n.Nodes, depth + 1, widths, y)
        Next
    End Sub
End Class
