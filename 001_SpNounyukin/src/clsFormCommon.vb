' Adds flat coloured Label controls behind buttons to imitate a drop shadow. Make_ShadowForm walks
' a form's direct children and the children of any Panel among them, and calls Make_Shadow for
' each visible Button. It picks Salmon for buttons named Cmd_END or btn_End and CornflowerBlue for
' all others. Each label is the same size as its button, is offset 3 pixels right and 3 up, and is
' added to the same parent.
Imports System.Windows.Forms
Imports System.Drawing
Public Class clsFormCommon
    ''
    Public Shared Sub Make_ShadowForm(ByVal Parentcontrol As Control)
        '
        Parentcontrol.SuspendLayout()
        For Each ctrl As Control In Parentcontrol.Controls
            '
            If ctrl.GetType Is GetType(Button) Then
                Dim ctr As Button = CType(ctrl, Button)
                If ctr IsNot Nothing And ctr.Visible Then
                    If ctr.Name = "Cmd_END" Or ctr.Name = "btn_End" Then
                        Make_Shadow(Parentcontrol, ctr, Color.Salmon)
                    Else
                        Make_Shadow(Parentcontrol, ctr, Color.CornflowerBlue)
                    End If
                End If
            End If
            ' Only one level of Panel nesting is visited, and buttons inside a panel get
            ' CornflowerBlue whatever their name.
            If ctrl.GetType Is GetType(Panel) Then
                For Each obj As Control In CType(ctrl, Panel).Controls
                    If obj.GetType Is GetType(Button) Then
                        Dim obj2 As Button = CType(obj, Button)
                        If obj2 IsNot Nothing And obj2.Visible Then
                            ' The shadow goes into the panel itself, so its position is worked out
                            ' from the button's panel-relative Location.
                            Make_Shadow(CType(ctrl, Panel), obj2, Color.CornflowerBlue)
                        End If
                    End If
                Next
            End If

        Next
        Parentcontrol.ResumeLayout(False)

    End Sub
    Public Shared Sub Make_Shadow(ByVal Parentcontrol As Control, ByVal control As Control, ByVal color As Color)
        Dim posi As Point = control.Location
        Dim size As Size = control.Size
        Dim lbl As New Label() With {
            .Anchor = control.Anchor,
            .BackColor = color,
            .Location = New Point(posi.X + 3, posi.Y - 3),
            .Size = size
        }
        Parentcontrol.Controls.Add(lbl)
    End Sub
    ''' <summary>
    ''' Stacks two labels, at offsets of 3 and 6 pixels, to make a deeper two-tone shadow; lbl2 is
    ''' added after lbl, which places it lower in the z-order.
    ''' </summary>
    Public Shared Sub Make_Shadow2(ByVal Parentcontrol As Control, ByVal control As Control, ByVal color1 As Color, ByVal color2 As Color)
        Dim posi As Point = control.Location
        Dim size As Size = control.Size
        Dim lbl As New Label() With {
            .Anchor = control.Anchor,
            .BackColor = color1,
            .Location = New Point(posi.X + 3, posi.Y - 3),
            .Size = size
        }
        Parentcontrol.Controls.Add(lbl)
        Dim lbl2 As New Label() With {
            .Anchor = control.Anchor,
            .BackColor = color2,
            .Location = New Point(posi.X + 6, posi.Y - 6),
            .Size = size
        }
        Parentcontrol.Controls.Add(lbl2)
    End Sub
End Class
