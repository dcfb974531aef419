Public Class ローマ字変換Tests

    ' Asc follows the ANSI code page, so these hold under LANG=ja_JP.UTF-8 (code page 932).
    <Theory>
    <InlineData("ｷｮｳﾄ", "kyouto")>
    <InlineData("ｼｮｳｨﾝﾄﾞｳ", "showhindou")>
    <InlineData("ｼｬｼﾝ", "shashin")>
    <InlineData("ｶｯﾊﾟ", "kappa")>
    <InlineData("ﾏｯﾁ", "matchi")>
    <InlineData("ｼﾝﾌﾞﾝ", "shimbun")>
    <InlineData("ﾗｰﾒﾝ", "raamen")>
    <InlineData("ID:ﾔﾏﾀﾞ 01", "ID:yamada 01")>
    <InlineData("", "")>
    Public Sub KanaBecomesRomaji(kana As String, romaji As String)
        Assert.Equal(romaji, ローマ字変換.kana2ro(kana))
    End Sub

End Class
