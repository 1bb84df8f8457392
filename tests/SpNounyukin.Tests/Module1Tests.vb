Imports SpNounyukin

' Module1's rules that the jobs rest on (year boundary, Shift_JIS fixed-width fields, kana folding, nulls).
Public Class Module1Tests

    <Fact>
    Public Sub NendoGet_TurnsAtApril()
        Assert.Equal(2023, Module1.fncNendoGet("2024/03/31"))
        Assert.Equal(2024, Module1.fncNendoGet("2024/04/01"))
        Assert.Equal(Today.Year, Module1.fncNendoGet("not a date"))
    End Sub

    <Fact>
    Public Sub 文字数で作成_CutsAndPadsInShiftJisBytes()
        ' a double-byte character never straddles the end
        Assert.Equal("あい ", Module1.fnc文字数で作成("あいう", 5))
        Assert.Equal("ｱｲｳ  ", Module1.fnc文字数で作成("ｱｲｳ", 5))
        Assert.Equal("ABC", Module1.fnc文字数で作成("ABCDEF", 3))
        ' a leading space takes its byte and no character at the end is lost
        Assert.Equal(" ab ", Module1.fnc文字数で作成(" ab", 4))
    End Sub

    <Fact>
    Public Sub MidBAndRightB_CountShiftJisBytes()
        Assert.Equal("いう", Module1.MidB("あいうえ", 3, 4))
        Assert.Equal("0012", Module1.RightB("0000000012", 4))
        Assert.Equal("え", Module1.RightB("あいうえ", 2))
        Assert.ThrowsAny(Of ArgumentException)(Function() Module1.RightB("ab", 3))
    End Sub

    <Fact>
    Public Sub SmBgRep_FoldsKanaToHalfWidthLarge()
        Assert.Equal("ｷﾔﾂﾄ", Module1.FncSmBgRep("キャット"))
        Assert.Equal("ﾔﾏﾀﾞ ﾀﾛｳ", Module1.FncSmBgRep("ﾔﾏﾀﾞ ﾀﾛｳ"))
        Assert.Equal("ABC", Module1.FncSmBgRep("ａｂｃ"))
    End Sub

    <Fact>
    Public Sub NulRep_TurnsNullsIntoEmptyAndZero()
        Assert.Equal("", Module1.fncNulRep(Nothing))
        Assert.Equal("abc", Module1.fncNulRep(" abc "))
        Assert.Equal(0D, Module1.fncNulRep0(DBNull.Value))
        Assert.Equal(0D, Module1.fncNulRep0(Nothing))
        Assert.Equal(12.5D, Module1.fncNulRep0("12.5"))
    End Sub

End Class
