' Wraps the private code, name and type fields in properties for callers, and maps F1 and F12 to
' the Button15 and Button12 click handlers, but only while each button is enabled.
Partial Public Class TLfrmMasterCsvInput
    Inherits System.Windows.Forms.Form

    Protected WithEvents Label2 As System.Windows.Forms.Label
    Protected WithEvents Label1 As Label

    Public Property prCodeI() As Integer
        Get
            Return wCodeInt
        End Get

        Set(ByVal Value As Integer)
            wCodeInt = Value
        End Set
    End Property

    Public Property prCodeS() As String
        Get
            Return wCodeStr
        End Get

        Set(ByVal Value As String)
            wCodeStr = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so callers can read wName but only code inside the class can set it.
    ''' </summary>
    Public ReadOnly Property prName() As String
        Get
            Return wName
        End Get
    End Property

    Public Property prType() As Integer
        Get
            Return wType
        End Get
        Set(ByVal Value As Integer)
            wType = Value
        End Set
    End Property

    Private Sub TLfrmMasterCsvInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If Button15.Enabled Then
                    ' The handler receives Nothing as its event args, so it must not read them.
                    Button15_Click(Me, Nothing)
                End If
            Case Keys.F12
                If Button12.Enabled Then
                    ' Focus moves to Button12 before its handler runs, unlike the F1 path.
                    Button12.Select()
                    Button12_Click(Me, Nothing)
                End If
        End Select
    End Sub

End Class
