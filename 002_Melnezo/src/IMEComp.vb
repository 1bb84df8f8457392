Namespace IMEComp

    ''' <summary>IMEの変換確定を受けてふりがなを知らせる(__frm会計Mが宣言のみ行う)</summary>
    Public Class Furigana
        Public Event Converted(ByVal sender As Object, ByVal e As ConvertedEventArgs)
    End Class

    ''' <summary>
    ''' Adds no data to EventArgs, so a handler learns only that Converted was raised.
    ''' </summary>
    Public Class ConvertedEventArgs
        Inherits EventArgs
    End Class

End Namespace
