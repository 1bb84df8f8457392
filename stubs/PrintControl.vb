' 帳票コントロールの代替 (stand-in for the report control Musashi.RprtNET.PrintControl).
' The real control renders .rpr layouts, which this machine does not have. This one keeps the
' values that the print forms set on the current page and draws them plainly: the layout's name,
' each named text, and each table as a grid of its cells. No .rpr file is read.
Imports System.Drawing

Namespace Musashi.RprtNET

    Public Class PrintControl
        Inherits System.ComponentModel.Component

        ''' <summary>Every page drawn, as text (layout, then "name=value" and "table[row,col]=value" lines).</summary>
        Public Shared ReadOnly PrintedPages As New List(Of String)

        Private mLayout As String = ""
        Private ReadOnly mTexts As New Dictionary(Of String, String)
        Private ReadOnly mCells As New SortedDictionary(Of String, SortedDictionary(Of Integer, SortedDictionary(Of Integer, String)))

        ''' <summary>Starts a new page of the named layout; earlier values are forgotten.</summary>
        Public Sub OpenFile(ByVal pFile As String)
            mLayout = IO.Path.GetFileNameWithoutExtension(pFile.Replace("\", "/"))
            mTexts.Clear()
            mCells.Clear()
        End Sub

        Public Sub SetText(ByVal pName As String, ByVal pText As String)
            mTexts(pName) = pText
        End Sub

        Public Sub SetTableCellText(ByVal pTable As String, ByVal pRow As Integer, ByVal pCol As Integer, ByVal pText As String)
            If Not mCells.ContainsKey(pTable) Then mCells(pTable) = New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))
            If Not mCells(pTable).ContainsKey(pRow) Then mCells(pTable)(pRow) = New SortedDictionary(Of Integer, String)
            mCells(pTable)(pRow)(pCol) = pText
        End Sub

        ''' <summary>Draws the page's values onto the Graphics.</summary>
        Public Sub PrintPage(ByVal g As Graphics)
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(mLayout)
            Using f As New Font("IPAGothic", 7), fb As New Font("IPAGothic", 9, FontStyle.Bold)
                ' lines and boxes as tall as the font in the Graphics' own unit
                Dim h As Single = f.GetHeight(g)
                Dim y As Single = 10
                Text(g, mLayout, fb, 10, y)
                y += fb.GetHeight(g)
                For Each kv In mTexts
                    Text(g, kv.Key & ": " & kv.Value, f, 10, y)
                    sb.AppendLine(kv.Key & "=" & kv.Value)
                    y += h
                Next
                For Each t In mCells
                    y += 6
                    Text(g, t.Key, fb, 10, y)
                    y += fb.GetHeight(g)
                    Dim cols As New SortedSet(Of Integer)
                    For Each r In t.Value.Values
                        cols.UnionWith(r.Keys)
                    Next
                    Dim w As Single = Math.Max(40, Math.Min(120, 1050 / Math.Max(1, cols.Count)))
                    For Each r In t.Value
                        Dim x As Single = 10
                        For Each c In cols
                            Dim s As String = ""
                            If r.Value.TryGetValue(c, s) Then sb.AppendLine(t.Key & "[" & r.Key & "," & c & "]=" & s)
                            g.DrawRectangle(Pens.Gray, x, y, w, h)
                            Text(g, s, f, x + 1, y, w - 2)
                            x += w
                        Next
                        y += h
                    Next
                Next
            End Using
            PrintedPages.Add(sb.ToString())
        End Sub

        ''' <summary>Draws s with its top left at (x, y), in a box w wide if given. libgdiplus takes DrawString's own
        ''' coordinates in the surface's unit (points on a printer) whatever the PageUnit, so (x, y) goes through the transform.</summary>
        Private Shared Sub Text(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal x As Single, ByVal y As Single, Optional ByVal w As Single = 0)
            g.TranslateTransform(x, y)
            If w > 0 Then g.DrawString(s, f, Brushes.Black, New RectangleF(0, 0, w, f.GetHeight(g))) Else g.DrawString(s, f, Brushes.Black, 0, 0)
            g.TranslateTransform(-x, -y)
        End Sub
    End Class

End Namespace
