''' <summary>
''' Converts Japanese kana in a string to romaji and leaves other characters as they are. kana2ro
''' splits the input into runs of characters whose Asc code is 128 to 255 and runs of everything
''' else. Each kana run first goes through kana2ro1, which widens it with StrConv and maps each
''' character through the shared tK2R table into romaji mixed with marker codes. The result then
''' goes through kana2ro2, which resolves those markers. Class_Initialize_Renamed rebuilds the table
''' and resets the shared fields on every single-character lookup.
''' </summary>
<ComClass()> _
Public Class ローマ字変換


    '/*--------------------------------------------------------------------------------------------
    'cコースは、２種類設定しないといけない。
    '１．促音の後となる場合(小さいtuとする)
    '２．コントロールコード

    'cコースは消す
    '/*--------------------------------------------------------------------------------------------------------
    ' 定数定義
    ' */
    Private Const KANAMAX As Int16 = 100                                 '仮名符号個数
    ''' <summary>
    ''' Base for the table index: a character's Asc code minus this one's gives its slot in tK2R, so
    ''' the first 87 entries are ordered by code.
    ''' </summary>
    Private Const Kana_1st As String = "ァ"                              '仮名符号の最初
    Private Const Kana_Last As String = "ヶ"                               '仮名符号の最後
    ''' <summary>
    ''' Slots from here to KANAMAX - 1 hold punctuation and the long-vowel mark, which are found by
    ''' linear search rather than by offset; only 90 to 96 are filled.
    ''' </summary>
    Private Const KANAETC As Int16 = 90                                '仮名以外の符号の最初
    '/*--------------------------------------------------------------------------------------------------------
    ' 変数定義
    ' */
    Private Shared iMode As Int16
    '2011/04/23 byRef を追加

    '内部の大域変数を一新
    Private Shared strInput, strOutput As String
    ''' <summary>
    ''' One row of the lookup table: a full-width kana and its romaji, which may carry the marker
    ''' codes $, &amp;, ?, y or - for kana2ro2 to resolve.
    ''' </summary>
    Private Structure K2RTbl
        Dim sKana As String
        Dim sRome As String
    End Structure
    ''' <summary>
    ''' Filled by Class_Initialize_Renamed with KANAMAX + 1 slots; unfilled slots such as 63 and 87
    ''' to 89 hold Nothing strings and match no input character.
    ''' </summary>
    Private Shared tK2R() As K2RTbl '(KANAMAX)
    '2011/04/23 iMode を behaviorを追加



    '2007/12/26 追加
    '読み込む文字列の半角・全角を判断し、ローマ字に変換する

    'メソッドを作成
    Public Shared Function kana2ro(ByRef s As String) As Object

        ' Walks s one character at a time. TBuff collects the current run and InBuff says whether
        ' that run is kana (Asc 128 to 255). Each time the kind changes, the finished run is
        ' flushed to OutBuff: converted if it was kana, copied as is otherwise.
        Dim strL As String
        Dim intLen, intL As Int16
        Dim InBuff As Boolean
        Dim TBuff As String
        Dim OutBuff As String

        OutBuff = ""    '出力= ""
        TBuff = ""      '一時バッファ= ""
        intLen = Len(s) '文字列の長さを得る

        For intL = 1 To intLen    '入力された文字数分繰り返す
            '入力文字列取得
            strL = Mid$(s, intL, 1)

            If 128 <= Asc(strL) And Asc(strL) <= 255 Then
                ' Entering a kana run: the pending plain-text run is copied unchanged before the
                ' buffer is reused.
                If Not InBuff Then
                    '文字をためる
                    OutBuff = OutBuff & TBuff
                    TBuff = ""
                    InBuff = True
                End If
                TBuff = TBuff & strL
            Else
                '2字同時でも5ﾊﾞｲﾄ
                If InBuff Then
                    '全角文字だった場合
                    '全角の文字コードは2バイトとして返されるので
                    '半角だった場合と比較すると文字数は半分になる
                    '1文字=2バイトなの
                    TBuff = kana2ro1(TBuff)      '   2字単純処理 */
                    ' The second pass must see the whole run at once, because markers such as $y
                    ' look at the romaji before and after them; the current non-kana character
                    ' then starts a new plain run.
                    OutBuff = OutBuff & kana2ro2(TBuff)

                    TBuff = ""
                    InBuff = False
                End If
                TBuff = TBuff & strL
            End If
        Next

        '呼び出し
        If InBuff Then
            '全角文字だった場合
            '2字単純処理
            TBuff = kana2ro1(TBuff)
            ' The loop only flushes on a change of kind, so the final run is handled here; an
            ' empty s leaves OutBuff as "".
            OutBuff = OutBuff & kana2ro2(TBuff)
        Else
            OutBuff = OutBuff & TBuff
        End If

        Return OutBuff
    End Function

    '半角カタカナ→ローマ字
    Private Shared Function hkanak2ro(ByRef c As String) As Object

        Dim i As Int16

        '2011/04/23 追加
        Class_Initialize_Renamed()

        ' Offset of c's Asc code from ァ. For 0 to 86 the slot is then checked to hold exactly c,
        ' so a code that lands on an empty or different slot returns "" instead of a wrong
        ' syllable.
        i = (Asc(c) - Asc(Kana_1st))
        If (0 <= i) And (i <= 86) Then
            If tK2R(i).sKana <> c Then GoTo Not_Kana
            hkanak2ro = tK2R(i).sRome
        Else
            ' Codes outside the offset range, such as ー or 。, are searched among slots KANAETC to
            ' KANAMAX - 1; anything not found falls through to "" and is dropped from the output.
            For i = KANAETC To KANAMAX - 1
                If tK2R(i).sKana = c Then
                    hkanak2ro = tK2R(i).sRome
                    Exit Function
                End If
            Next i
Not_Kana:
            hkanak2ro = ""
        End If
    End Function

    '2字単純処理
    Public Shared Function kana2ro1(ByRef s As String) As Object

        Dim tName As String
        Dim i, iLen As Int16
        Dim strI As String
        Dim TBuff As String
        Dim tNameL As String

        '全角文字列にする
        'Microsoft.VisualBasic.VbStrConv.Wide的な
        tName = StrConv(s, vbWide)
        ' After widening, half-width kana are in the full-width form the table holds; each
        ' character is then looked up alone, so one with no table entry adds nothing.
        TBuff = ""                       '一時バッファ
        iLen = Len(tName)              '名前の長さを得る
        '入力された文字数分繰り返す
        For i = 1 To iLen
            tNameL = Mid(tName, i, 1)
            TBuff = TBuff + hkanak2ro(tNameL)
        Next i

        ' Example: "カッタ" maps to "ka" & "$&" & "ta" = "ka$&ta", which kana2ro2 turns into "katta".
        Return TBuff
    End Function

    '2字処理
    Public Shared Function kana2ro2(ByRef s As String) As Object
        ' Lets lookbehinds such as Mid$(s, i - 1, 1) at i = 1 fail silently: the failed assignment
        ' leaves t holding "$", so a small vowel at the start of s is appended as a plain vowel.
        On Error Resume Next
        Dim i, j, lng As Int16
        Dim n As String = ""
        Dim t As String
        Dim w As String

        ' Reads past lng through Mid$ return "", so a marker at the very end of s adds nothing.
        lng = Len(s)

        For i = 1 To lng
            w = Mid$(s, i, 1)

            '1文字ずつ処理
            '特殊文字
            '$=促音,y=拗音,then=前のローマ字,?=無視,&=特殊促音
            '※行頭に$,?,yが来たら、*$,*?,*yと表す
            Select Case w
                ' "$" starts a small-kana code: the character after it chooses the rule, and i is
                ' moved past the characters that rule consumes.
                Case "$"                   '促音
                    t = w
                    w = Mid$(s, i + 1, 1)
                    '促音の後のコードがn,tsu,tiのときは破擦音に変換
                    Select Case w
                        ' Sokuon: the consonant two places ahead is emitted one extra time, so
                        ' "$&ka" becomes "kka". Before "c" a "t" is written instead, giving "tchi"
                        ' from "$&chi". Nothing is doubled before another "$" or "-". Skipping
                        ' only "&" lets the next pass copy the consonant normally.
                        Case "&"           '#?,?を無視
                            w = Mid$(s, i + 2, 1)
                            '促音の後のコードがn,tsu,tiのときは破擦音に変換
                            If w = "c" Then
                                'tya,tyu,tyo -> cha,chu,cho to shimasu.
                                n = n & "t"
                            Else
                                If w <> "$" And w <> "-" Then
                                    n = n & w
                                End If
                            End If
                            i = i + 1
                        ' "$?" (ヮ, ヵ, ヶ) produces no output; skipping "?" drops it.
                        Case "?"
                            i = i + 1
                        ' Youon acts only after an "i", which it removes. For example, "ki$ya"
                        ' drops the i of "ki" and adds "ya" to give "kya". After "j", "sh" or "ch"
                        ' only the vowel is added, so "shi$yu" gives "shu". Anywhere else the
                        ' small kana is dropped. i + 2 skips "y" and the vowel.
                        Case "y"            '拗音
                            If (1 < i) Then
                                If (Mid$(s, i - 1, 1) = "i") Then
                                    j = Len(n)
                                    n = Mid$(n, 1, j - 1)
                                    t = Right(n, 1)
                                    If (t = "j") Then
                                        n = n & Mid$(s, i + 2, 1)
                                    Else
                                        t = Right(n, 2)
                                        If (t = "sh") Or (t = "ch") Then
                                            n = n & Mid$(s, i + 2, 1)
                                        Else
                                            n = n & w & Mid$(s, i + 2, 1)
                                        End If
                                    End If
                                End If
                            End If
                            i = i + 2
                        ' Small vowel after a syllable ending in "u": the u is replaced by "wh",
                        ' so "u$i" gives "whi". Otherwise the vowel is added alone, so "te$i"
                        ' gives "tei".
                        Case Else          '促音
                            t = Mid$(s, i - 1, 1)
                            If (t = "u") Then
                                j = Len(n)
                                n = Mid$(n, 1, j - 1)
                                n = n & "wh" & w
                            Else
                                n = n & w
                            End If
                            i = i + 1
                    End Select
                ' Syllabic n becomes "m" before p, b or m, so "nba" from ンバ yields "mba"; the next
                ' character is only looked at, not consumed.
                Case "n"                   '外来語のnを処理
                    t = w
                    w = Mid$(s, i + 1, 1)
                    If w = "p" Or w = "b" Or w = "m" Then
                        n = n & "m"
                    Else
                        n = n & t
                    End If
                ' The long-vowel mark repeats the last romaji letter, so "ko-" gives "koo"; at the
                ' start of a run there is nothing to repeat and it is dropped.
                Case "-"                   '長音符号の処理 1  97/4/21
                    If n <> "" Then
                        t = Right$(n, 1)
                        n = n & t
                    End If
                Case Else
                    n = n & w
            End Select
        Next i

        Return n

    End Function

    '1
    '--------------------------------------------------------------------------------------------
    ' モードプロパティ
    ' */
    Public Property Mode() As Int16
        '2011/04/23 変更
        Get
            ' Backed by the shared iMode, so every instance sees one value, and the table rebuild
            ' inside hkanak2ro sets it back to 0 whenever kana are converted.
            Return iMode
        End Get
        Set(ByVal Value As Int16)
            iMode = Value
        End Set
    End Property


    Private Shared Sub Class_Initialize_Renamed()

        '/*-------------------------------------------------------------------------------
        ' 変数初期化 
        ' */
        iMode = 0                                 '変数初期化
        ' These shared fields are cleared together with the table on each call, and hkanak2ro
        ' makes that call once per character.
        strInput = ""                             '変数初期化
        strOutput = ""                            '変数初期化

        '/*-------------------------------------------------------------------------------
        ' 仮名->ローマ字テーブルの初期化 
        ' */
        ReDim tK2R(KANAMAX)                       'テーブル初期化


        ' Entries 0 to 86 must sit at the Asc-code offset from ァ that hkanak2ro computes, which is
        ' why slot 63 is skipped and ム is at 64; moving an entry breaks its lookup.
        tK2R(0).sKana = "ァ" : tK2R(0).sRome = "$a"                   '小文字のローマ字＝$と、母音が各１文字（＝ローマ字文字数）
        tK2R(1).sKana = "ア" : tK2R(1).sRome = "a"
        tK2R(2).sKana = "ィ" : tK2R(2).sRome = "$i"
        tK2R(3).sKana = "イ" : tK2R(3).sRome = "i"
        tK2R(4).sKana = "ゥ" : tK2R(4).sRome = "$u"
        tK2R(5).sKana = "ウ" : tK2R(5).sRome = "u"
        tK2R(6).sKana = "ェ" : tK2R(6).sRome = "$e"
        tK2R(7).sKana = "エ" : tK2R(7).sRome = "e"
        tK2R(8).sKana = "ォ" : tK2R(8).sRome = "$o"
        tK2R(9).sKana = "オ" : tK2R(9).sRome = "o"
        tK2R(10).sKana = "カ" : tK2R(10).sRome = "ka"
        tK2R(11).sKana = "ガ" : tK2R(11).sRome = "ga"
        tK2R(12).sKana = "キ" : tK2R(12).sRome = "ki"
        tK2R(13).sKana = "ギ" : tK2R(13).sRome = "gi"
        tK2R(14).sKana = "ク" : tK2R(14).sRome = "ku"
        tK2R(15).sKana = "グ" : tK2R(15).sRome = "gu"
        tK2R(16).sKana = "ケ" : tK2R(16).sRome = "ke"
        tK2R(17).sKana = "ゲ" : tK2R(17).sRome = "ge"
        tK2R(18).sKana = "コ" : tK2R(18).sRome = "ko"
        tK2R(19).sKana = "ゴ" : tK2R(19).sRome = "go"
        tK2R(20).sKana = "サ" : tK2R(20).sRome = "sa"
        tK2R(21).sKana = "ザ" : tK2R(21).sRome = "za"
        tK2R(22).sKana = "シ" : tK2R(22).sRome = "shi"
        tK2R(23).sKana = "ジ" : tK2R(23).sRome = "ji"
        tK2R(24).sKana = "ス" : tK2R(24).sRome = "su"
        tK2R(25).sKana = "ズ" : tK2R(25).sRome = "zu"
        tK2R(26).sKana = "セ" : tK2R(26).sRome = "se"
        tK2R(27).sKana = "ゼ" : tK2R(27).sRome = "ze"
        tK2R(28).sKana = "ソ" : tK2R(28).sRome = "so"
        tK2R(29).sKana = "ゾ" : tK2R(29).sRome = "zo"
        tK2R(30).sKana = "タ" : tK2R(30).sRome = "ta"
        tK2R(31).sKana = "ダ" : tK2R(31).sRome = "da"
        tK2R(32).sKana = "チ" : tK2R(32).sRome = "chi"
        tK2R(33).sKana = "ヂ" : tK2R(33).sRome = "di"
        ' ッ maps to "$&", the sokuon marker that kana2ro2 turns into a doubled consonant.
        tK2R(34).sKana = "ッ" : tK2R(34).sRome = "$&"
        tK2R(35).sKana = "ツ" : tK2R(35).sRome = "tsu"
        tK2R(36).sKana = "ヅ" : tK2R(36).sRome = "zu"
        tK2R(37).sKana = "テ" : tK2R(37).sRome = "te"
        tK2R(38).sKana = "デ" : tK2R(38).sRome = "de"
        tK2R(39).sKana = "ト" : tK2R(39).sRome = "to"
        tK2R(40).sKana = "ド" : tK2R(40).sRome = "do"
        tK2R(41).sKana = "ナ" : tK2R(41).sRome = "na"
        tK2R(42).sKana = "ニ" : tK2R(42).sRome = "ni"
        tK2R(43).sKana = "ヌ" : tK2R(43).sRome = "nu"
        tK2R(44).sKana = "ネ" : tK2R(44).sRome = "ne"
        tK2R(45).sKana = "ノ" : tK2R(45).sRome = "no"
        tK2R(46).sKana = "ハ" : tK2R(46).sRome = "ha"
        tK2R(47).sKana = "バ" : tK2R(47).sRome = "ba"
        tK2R(48).sKana = "パ" : tK2R(48).sRome = "pa"
        tK2R(49).sKana = "ヒ" : tK2R(49).sRome = "hi"
        tK2R(50).sKana = "ビ" : tK2R(50).sRome = "bi"
        tK2R(51).sKana = "ピ" : tK2R(51).sRome = "pi"
        tK2R(52).sKana = "フ" : tK2R(52).sRome = "fu"
        tK2R(53).sKana = "ブ" : tK2R(53).sRome = "bu"
        tK2R(54).sKana = "プ" : tK2R(54).sRome = "pu"
        tK2R(55).sKana = "ヘ" : tK2R(55).sRome = "he"
        tK2R(56).sKana = "ベ" : tK2R(56).sRome = "be"
        tK2R(57).sKana = "ペ" : tK2R(57).sRome = "pe"
        tK2R(58).sKana = "ホ" : tK2R(58).sRome = "ho"
        tK2R(59).sKana = "ボ" : tK2R(59).sRome = "bo"
        tK2R(60).sKana = "ポ" : tK2R(60).sRome = "po"
        tK2R(61).sKana = "マ" : tK2R(61).sRome = "ma"
        tK2R(62).sKana = "ミ" : tK2R(62).sRome = "mi"
        tK2R(64).sKana = "ム" : tK2R(64).sRome = "mu"
        tK2R(65).sKana = "メ" : tK2R(65).sRome = "me"
        tK2R(66).sKana = "モ" : tK2R(66).sRome = "mo"
        tK2R(67).sKana = "ャ" : tK2R(67).sRome = "$ya"
        tK2R(68).sKana = "ヤ" : tK2R(68).sRome = "ya"
        tK2R(69).sKana = "ュ" : tK2R(69).sRome = "$yu"
        tK2R(70).sKana = "ユ" : tK2R(70).sRome = "yu"
        tK2R(71).sKana = "ョ" : tK2R(71).sRome = "$yo"
        tK2R(72).sKana = "ヨ" : tK2R(72).sRome = "yo"
        tK2R(73).sKana = "ラ" : tK2R(73).sRome = "ra"
        tK2R(74).sKana = "リ" : tK2R(74).sRome = "ri"
        tK2R(75).sKana = "ル" : tK2R(75).sRome = "ru"
        tK2R(76).sKana = "レ" : tK2R(76).sRome = "re"
        tK2R(77).sKana = "ロ" : tK2R(77).sRome = "ro"
        ' "$?" marks kana that kana2ro2 removes from the output.
        tK2R(78).sKana = "ヮ" : tK2R(78).sRome = "$?"
        tK2R(79).sKana = "ワ" : tK2R(79).sRome = "wa"
        tK2R(80).sKana = "ヰ" : tK2R(80).sRome = "i"
        tK2R(81).sKana = "ヱ" : tK2R(81).sRome = "e"
        tK2R(82).sKana = "ヲ" : tK2R(82).sRome = "wo"
        tK2R(83).sKana = "ン" : tK2R(83).sRome = "n"
        tK2R(84).sKana = "ヴ" : tK2R(84).sRome = "v"
        tK2R(85).sKana = "ヵ" : tK2R(85).sRome = "$?"
        tK2R(86).sKana = "ヶ" : tK2R(86).sRome = "$?"
        ' Entries from KANAETC on are reached only by the linear search in hkanak2ro; the "-" for
        ' ー is later expanded by kana2ro2 into a repeated letter.
        tK2R(KANAETC).sKana = "ー" : tK2R(KANAETC).sRome = "-"
        tK2R(KANAETC + 1).sKana = "　" : tK2R(KANAETC + 1).sRome = " "
        tK2R(KANAETC + 2).sKana = "。" : tK2R(KANAETC + 2).sRome = "."
        tK2R(KANAETC + 3).sKana = "「" : tK2R(KANAETC + 3).sRome = "["
        tK2R(KANAETC + 4).sKana = "」" : tK2R(KANAETC + 4).sRome = "]"
        tK2R(KANAETC + 5).sKana = "、" : tK2R(KANAETC + 5).sRome = ","
        tK2R(KANAETC + 6).sKana = "・" : tK2R(KANAETC + 6).sRome = ":"
    End Sub

End Class
