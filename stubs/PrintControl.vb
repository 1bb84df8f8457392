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
                Dim y As Single = 10
                g.DrawString(mLayout, fb, Brushes.Black, 10, y)
                y += 16
                For Each kv In mTexts
                    g.DrawString(kv.Key & ": " & kv.Value, f, Brushes.Black, 10, y)
                    sb.AppendLine(kv.Key & "=" & kv.Value)
                    y += g.MeasureString(kv.Key & ": " & kv.Value, f).Height
                Next
                For Each t In mCells
                    y += 6
                    g.DrawString(t.Key, fb, Brushes.Black, 10, y)
                    y += 14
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
                            g.DrawRectangle(Pens.Gray, x, y, w, 12)
                            g.DrawString(s, f, Brushes.Black, New RectangleF(x + 1, y + 1, w - 2, 11))
                            x += w
                        Next
                        y += 12
                    Next
                Next
            End Using
            PrintedPages.Add(sb.ToString())
        End Sub
    End Class

End Namespace
