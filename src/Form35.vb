''' <summary>
''' Builds a thirty-problem set from type codes chosen in thirty combo boxes, and renders marked-up
''' math text to bitmaps. Button1 checks every slot. mon1 then passes each code to kensaku, which
''' runs a generator on Form11, Form21 or Form31 and returns problem and answer text; mon1 stores
''' these in mondai and monkotas and redraws any repeated problem. gyou2 and gyou23 lay out one
''' string at a time into img or img3, turning marker characters into fractions, roots, brackets and
''' small digits, and wrapping lines. peji stacks thirty such items onto canvas. Selections are
''' saved to and loaded from one-line comma files under dataNE33.
''' </summary>
Public Class Form35
    ''' <summary>
    ''' The full page that peji paints. It has two 300-pixel columns at x 60 and 680, and fifteen
    ''' rows 118 pixels apart starting at y 150. The lowest item ends at 150 + 14 × 118 + 100 =
    ''' 1902, inside the 1935-pixel height.
    ''' </summary>
    Public canvas As New Bitmap(1300, 1935)
    ''' <summary>
    ''' Bound to canvas for the life of the form; peji clears it to white before each page.
    ''' </summary>
    Public gc As Graphics = Graphics.FromImage(canvas)
    Public kotacan1 As New Bitmap(600, 600)
    Dim gc1 As Graphics = Graphics.FromImage(kotacan1)    '問題用
    Public g4can1 As New Bitmap(600, 50)      '計算式用
    Dim g4c1 As Graphics = Graphics.FromImage(g4can1)

    ''' <summary>
    ''' Target of gyou2: every glyph, stretched bracket image and rule that gyou2 draws lands here
    ''' through g.
    ''' </summary>
    Dim img As New Bitmap(1300, 600)        '問題用
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(600, 600)        '計算式用
    Dim g2 As Graphics = Graphics.FromImage(img2)
    ''' <summary>
    ''' Scratch strip for one item. gyou23 draws into it through g3, and peji clears it before each
    ''' item and copies only its top 300 × 100 pixels onto canvas.
    ''' </summary>
    Dim img3 As New Bitmap(300, 600)        '小問用
    Dim g3 As Graphics = Graphics.FromImage(img3)

    Dim img4 As New Bitmap(600, 600)        '計算式用
    Dim g4 As Graphics = Graphics.FromImage(img4)

    Dim pic As New Bitmap(600, 600)        'グラフ・図用
    Dim pg As Graphics = Graphics.FromImage(pic)
    Dim fntcm As New Font("Times New Roman", 23)       '大文字
    Dim fnts As New Font("ＭＳ Ｐ明朝", 16)     '小文字
    ''' <summary>
    ''' Default text font for gyou2 and gyou23. peji swaps this field to fntn for bold output and
    ''' restores it afterwards, so both layout routines pick up the change without a parameter.
    ''' </summary>
    Dim fnt As New Font("ＭＳ 明朝", 20)       '文字
    Dim fntn As New Font("ＭＳ 明朝", 20, FontStyle.Bold)       '文字
    Dim fnti As New Font("ＭＳ 明朝", 20, FontStyle.Italic)       '文字
    Dim fntc As New Font("Times New Roman", 26)      '文章English
    ''' <summary>
    ''' Italic face that gyou2 and gyou23 use for every character from "a" to "z", including letters
    ''' inside fraction numerators and denominators.
    ''' </summary>
    Dim fntcc As New Font("Times New Roman", 22, FontStyle.Italic)      '文章English
    Dim fntg As New Font("ＭＳ 明朝", 16)       '英
    Dim fntgi As New Font("ＭＳ 明朝", 16, FontStyle.Italic)     '英
    Dim fntge As New Font("Times New Roman", 16, FontStyle.Italic)     '英
    Dim fnt1 As New Font("ＭＳ Ｐゴシック", 20)      '番号
    ''' <summary>
    ''' Small face for the digits drawn by the "~", "^", "Ò" and "Ó" markers, including the "^"
    ''' digit inside a fraction numerator.
    ''' </summary>
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)       'タイトル文字
    Dim fnte As New Font("Times New Roman", 32, FontStyle.Italic)      '定数
    ''' <summary>
    ''' One-pixel pen for fraction bars, root overlines and the arc drawn by the "¢" marker.
    ''' </summary>
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen2b As New Pen(Color.Black, 2)
    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    Dim hpen As New Pen(Color.Black, 1)
    Dim npen As New Pen(Color.Black, 1)
    Dim pen1r As New Pen(Color.Red, 1)
    Dim rnd As New Random()
    Public monkota(100) As String            '解答表示用
    ''' <summary>
    ''' mon1 stores the answer for problem n here at index n, so it lines up with mondai(n).
    ''' </summary>
    Public monkotas(100) As String            '計算式表示用
    ''' <summary>
    ''' Problem text by slot, indexes 1 to 30. mon1 clears these slots first and compares each new
    ''' problem against them to reject repeats.
    ''' </summary>
    Public mondai(120) As String             '問題用
    Public monnum As Integer
    Public dai As String
    Public kota As String
    Public dai1 As String
    Public dai2 As String
    Public zan1 As String
    Public zan2 As String
    Public za(100) As String
    Public kota1 As String
    Public kota2 As String
    Public kota11 As String
    Public kota22 As String

    ''' <summary>
    ''' Counts the bytes the string takes in Shift_JIS, e.g. 1 for "a" and 2 for "あ". gyou2 and
    ''' gyou23 compare this with the character count to tell half-width characters from full-width
    ''' ones.
    ''' </summary>
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        'バイト数を返す
        LenB = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function
    '文字列の末尾からiLengthの長さの文字列を返す関数
    '基のstTargetの文字列より大きい場合は、stTargetそのものを返す
    Public Shared Function sRight(ByVal stTarget As String, ByVal iLength As Integer) As String
        ' Takes the last iLength characters, e.g. sRight("abcde", 2) gives "de". If iLength
        ' exceeds the length, Substring would get a negative start, so the whole string is
        ' returned instead. iLength must not be negative, or the start lies past the end.
        Dim stResult As String

        If iLength <= stTarget.Length Then
            stResult = stTarget.Substring(stTarget.Length - iLength)
        Else
            stResult = stTarget
        End If

        Return stResult
    End Function
    '文字列の先頭からiLengthの長さの文字列を返す関数
    '基のstTargetの文字列より大きい場合は、stTargetそのものを返す
    Public Shared Function sLeft(ByVal stTarget As String, ByVal iLength As Integer) As String
        ' Mirror of sRight from the front, e.g. sLeft("abcde", 2) gives "ab". A longer iLength
        ' returns the whole string. iLength must not be negative, because Substring rejects a
        ' negative length.
        Dim stResult As String

        If iLength <= stTarget.Length Then
            stResult = stTarget.Substring(0, iLength)
        Else
            stResult = stTarget
        End If

        Return stResult
    End Function
    ''' <summary>
    ''' Draws st into img through g, one character per loop pass, starting at (xx, yy + 12) and
    ''' wrapping 40 pixels down. i is the horizontal offset in pixels and uu a width count in
    ''' half-width units. A line breaks when uu reaches 2 × su or i passes 27 × su. Marker
    ''' characters draw brackets, small digits, roots, overlined runs, arcs, plus-minus and stacked
    ''' fractions. gyou23 repeats this routine against img3, so a change here has to be made in
    ''' both.
    ''' </summary>
    Sub gyou2(ByVal xx As Integer, ByVal yy As Integer, ByVal st As String, ByVal su As Integer)
        Dim i, j, k, l, le2, le1, rr, hh, uu, mm, o4, xx1, xx2, a1, kk As Integer
        Dim jj As String
        Dim hde As String
        ' A 50 × 100 scratch image for the bracket markers. The bracket is drawn here, then
        ' stretched to 50 × 200 on the target, which doubles its height.
        Dim imm As New Bitmap(50, 100)
        Dim gm As Graphics = Graphics.FromImage(imm)

        ' Line pitch: each wrap moves yy down 40 pixels.
        le1 = 40
        yy = 12 + yy
        i = 0
        uu = 0
        ' The loop count is fixed from st's length at entry, and every pass removes at least one
        ' character. Markers that consume a whole group pad st with spaces, so st never runs empty
        ' before the count is used up. The padding draws as trailing blanks.
        For k = 1 To st.Length
            ' Lowercase letters are set italic in fntcc and raised 4 pixels. m and w advance 22
            ' pixels and other letters 15; each counts one unit toward the wrap.
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + i, yy - 6 + 2)
                If Strings.Left(st, 1) = "m" Or Strings.Left(st, 1) = "w" Then
                    i = i + 22
                Else
                    i = i + 15
                End If
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "~" Then
                g.DrawString("3", fntt, Brushes.Black, xx + i + 3, yy)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Í" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("(", fnt, Brushes.Black, -7, 0)
                g.DrawImage(imm, xx + i + 5, yy - 12, 50, 200)
                i = i + 11
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ì" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString(")", fnt, Brushes.Black, -4, 0)
                g.DrawImage(imm, xx + i + 3, yy - 12, 50, 200)
                i = i + 14 - 5 + 3
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ú" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("{", fnt, Brushes.Black, -7, 0)
                g.DrawImage(imm, xx + i + 5, yy - 12, 50, 200)
                i = i + 11
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ù" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("}", fnt, Brushes.Black, -4, 0)
                g.DrawImage(imm, xx + i + 3, yy - 12, 50, 200)
                i = i + 14 - 5 + 3
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "&" Then
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("&")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                ' √ is drawn, then jj 19 pixels to its right. i advances 16 per character plus 24,
                ' so for "23" that is 56 pixels. The overline covers the last 32 of those pixels,
                ' one pixel below yy.
                g.DrawString("√", fnt, Brushes.Black, xx + i + 3, yy)
                g.DrawString(jj, fnt, Brushes.Black, xx + i + 3 + 19, yy)
                i = i + jj.Length * 16 + 24
                ' The run counts its length plus one toward the wrap, whatever the width of its
                ' characters.
                uu = uu + jj.Length + 1
                g.DrawLine(pen1b, xx + i - jj.Length * 16, yy + 1, xx + i, yy + 1)
            ElseIf Strings.Left(st, 1) = "@" Then
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("@")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                g.DrawString(jj, fnt, Brushes.Black, xx + i + 3, yy)
                i = i + jj.Length * 16
                uu = uu + jj.Length
            ElseIf Strings.Left(st, 1) = "¢" Then
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("¢")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                g.DrawString(jj, fnt, Brushes.Black, xx + i + 3, yy)
                i = i + jj.Length * 16
                uu = uu + jj.Length
                g.DrawArc(pen1b, xx + i - jj.Length * 8 - 8, yy - 2, 24, 10, 185, 170)
            ElseIf Strings.Left(st, 1) = "Æ" Then
                g.DrawString("+", fnt, Brushes.Black, xx + i + 3, yy - 2)
                g.DrawString("-", fnt, Brushes.Black, xx + i + 3, yy + 8)
                i = i + 17
                uu = uu + 1

            ElseIf Strings.Left(st, 1) = "^" Then
                g.DrawString("2", fntt, Brushes.Black, xx + i + 3, yy)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ò" Then
                g.DrawString("2", fntt, Brushes.Black, xx + i + 3, yy - 12)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ó" Then
                g.DrawString("3", fntt, Brushes.Black, xx + i + 3, yy - 12)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "#" Then
                st = st.Remove(0, 1) + "  "
                le2 = st.IndexOf("/")
                jj = Strings.Left(st, le2)
                st = st.Remove(0, le2 + 1) & "                   　  "

                le2 = st.IndexOf("#")
                hde = Strings.Left(st, le2)
                st = st.Remove(0, le2) & "                    　 "
                i = i + 2
                ' Special cases: numerator "0" prints just "0", and denominator "1" prints the
                ' numerator inline. Neither case draws a bar.
                If jj = "0" Then
                    g.DrawString("0", fnt, Brushes.Black, xx + i, yy)
                    i = i + 15
                    uu = uu + 1
                ElseIf hde = "1" Then
                    g.DrawString(jj, fnt, Brushes.Black, xx + i, yy)
                    i = i + jj.Length * 15
                    uu = uu + jj.Length
                ElseIf jj.Length < hde.Length Then
                    xx1 = (hde.Length - jj.Length) * 7

                    xx2 = xx + i + 5
                    a1 = 0
                    l = 0
                    mm = 0
                    o4 = 0
                    hh = 0
                    For kk = 0 To jj.Length - 1
                        ' A "√" opens a root: l records where its overline begins and a1 = 6 marks
                        ' the root as open.
                        If jj.Substring(kk, 1) = "√" Then
                            g.DrawString("√", fnt, Brushes.Black, xx2, yy - 12)
                            l = xx2 + 15 + 5  '√の終った点
                            xx2 = xx2 + 15 + 2
                            a1 = 6
                            o4 = 2
                        ElseIf jj.Substring(kk, 1) = "Æ" Then
                            g.DrawString("+", fnt, Brushes.Black, xx2 + xx1, yy - 14)
                            g.DrawString("-", fnt, Brushes.Black, xx2 + xx1, yy - 4)
                            xx2 = xx2 + 14
                        ElseIf jj.Substring(kk, 1) = "^" Then
                            g.DrawString("2", fntt, Brushes.Black, xx2 + xx1 + 4, yy - 12)
                            xx2 = xx2 + 10
                        ElseIf jj.Substring(kk, 1) >= "a" And jj.Substring(kk, 1) <= "z" Then
                            g.DrawString(jj.Substring(kk, 1), fntcc, Brushes.Black, xx2 + xx1, yy - 12 - 5 + 2)
                            xx2 = xx2 + 14
                        Else
                            g.DrawString(jj.Substring(kk, 1), fnt, Brushes.Black, xx2 + xx1, yy - 12)
                            xx2 = xx2 + 14
                        End If
                        ' While a root is open, each "+" or "-" sets hh to the x just before that
                        ' sign, so the overline stops there and covers only the term under the
                        ' root. With several signs, the last one sets the end.
                        If a1 = 6 Then
                            If jj.Substring(kk, 1) = "+" Or jj.Substring(kk, 1) = "-" Then
                                hh = xx2 + 5 - 14
                            End If
                        End If
                    Next
                    ' Worked case jj = "√3+1" from x0: l = x0 + 20, "+" sets hh = x0 + 36, and mm
                    ' = x0 + 64. Since mm > hh > 0, the overline runs from x0 + 20 to x0 + 36,
                    ' over the "3" only. With no sign, hh stays 0 and the line runs to mm.
                    If a1 = 6 Then
                        mm = xx2 + 5
                        If mm > hh And hh > 0 Then
                            g.DrawLine(pen1b, l, yy - 11, hh, yy - 11)
                        Else
                            g.DrawLine(pen1b, l, yy - 11, mm, yy - 11)
                        End If
                    End If
                    ' Denominator characters are placed at a fixed 15-pixel pitch from the left of
                    ' the group, with lowercase letters in the italic face.
                    For kk = 0 To hde.Length - 1
                        If hde.Substring(kk, 1) >= "a" And hde.Substring(kk, 1) <= "z" Then
                            g.DrawString(hde.Substring(kk, 1), fntcc, Brushes.Black, xx + i + 5 + 15 * kk, 23 + yy - 12 - 5 + 2)
                        Else
                            g.DrawString(hde.Substring(kk, 1), fnt, Brushes.Black, xx + i + 5 + 15 * kk, 23 + yy - 12)
                        End If
                    Next

                    ' Bar length follows the denominator: 13 pixels per character plus 5, drawn
                    ' from xx + i + 5 to xx + i + j + 13. i then advances j + 12, and the group
                    ' counts the denominator's length plus one toward the wrap. For "12", j = 31
                    ' and the group is 43 pixels wide.
                    j = hde.Length * 13 + 5
                    g.DrawLine(pen1b, xx + i + 5, 25 + yy - 12, xx + i + j + 13, 25 + yy - 12)
                    i = i + j + 7 + 5
                    uu = uu + hde.Length + 1
                Else
                    ' Numerator as long or longer: the denominator shifts instead, by 7 pixels per
                    ' extra numerator character plus o4. The numerator glyphs are drawn at xx2
                    ' with no shift.
                    xx1 = (jj.Length - hde.Length) * 7
                    xx2 = xx + i + 5
                    a1 = 0
                    l = 0
                    mm = 0
                    o4 = 0
                    hh = 0
                    For kk = 0 To jj.Length - 1
                        If jj.Substring(kk, 1) = "√" Then
                            g.DrawString("√", fnt, Brushes.Black, xx2, yy - 12)
                            l = xx2 + 15 + 5    '√の終った点
                            xx2 = xx2 + 15 + 2
                            ' With a root present, o4 = 2 moves the denominator 2 pixels right,
                            ' and a1 = 6 lengthens both the bar and the group's advance by 6.
                            a1 = 6
                            o4 = 2
                        ElseIf jj.Substring(kk, 1) = "Æ" Then
                            g.DrawString("+", fnt, Brushes.Black, xx2, yy - 14)
                            g.DrawString("-", fnt, Brushes.Black, xx2, yy - 4)
                            xx2 = xx2 + 14
                        ElseIf jj.Substring(kk, 1) = "^" Then
                            g.DrawString("2", fntt, Brushes.Black, xx2 + 4, yy - 12)
                            xx2 = xx2 + 10
                        ElseIf jj.Substring(kk, 1) >= "a" And jj.Substring(kk, 1) <= "z" Then
                            g.DrawString(jj.Substring(kk, 1), fntcc, Brushes.Black, xx2, yy - 12 - 5 + 2)
                            xx2 = xx2 + 14
                        Else
                            g.DrawString(jj.Substring(kk, 1), fnt, Brushes.Black, xx2, yy - 12)
                            xx2 = xx2 + 14
                        End If
                        If a1 = 6 Then
                            If jj.Substring(kk, 1) = "+" Or jj.Substring(kk, 1) = "-" Then
                                hh = xx2 + 5 - 14
                            End If
                        End If
                    Next
                    If a1 = 6 Then
                        mm = xx2 + 5
                        If mm > hh And hh > 0 Then
                            g.DrawLine(pen1b, l, yy - 11, hh, yy - 11)
                        Else
                            g.DrawLine(pen1b, l, yy - 11, mm, yy - 11)
                        End If
                    End If

                    For kk = 0 To hde.Length - 1
                        If hde.Substring(kk, 1) >= "a" And hde.Substring(kk, 1) <= "z" Then
                            g.DrawString(hde.Substring(kk, 1), fntcc, Brushes.Black, xx + i + 5 + xx1 + o4 + 15 * kk, 23 + yy - 12 - 5 + 2)
                        Else
                            g.DrawString(hde.Substring(kk, 1), fnt, Brushes.Black, xx + i + 5 + xx1 + o4 + 15 * kk, 23 + yy - 12)
                        End If
                    Next
                    ' Bar length follows the numerator: 14 pixels per character plus 5, plus 6
                    ' when a root is present. For "√3+1" (4 characters, with a root), j = 61, the
                    ' bar runs from xx + i + 5 to xx + i + 74, and i advances 74.
                    j = jj.Length * 14 + 5
                    g.DrawLine(pen1b, xx + i + 5, 25 + yy - 12, xx + i + j + 7 + a1, 25 + yy - 12)
                    i = i + j + 7 + 5 + a1 - 5
                    uu = uu + jj.Length + 1
                End If
            Else
                ' Any other character is drawn in fnt on the line, and its advance depends on its
                ' Shift_JIS width.
                g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + i, yy)
                ' A one-byte (half-width) character advances 14 pixels and counts 1 unit. "°"
                ' advances only 12 but counts 2. Any other multibyte character advances 28 and
                ' counts 2.
                If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                    i = i + 14
                    uu = uu + 1
                ElseIf Strings.Left(st, 1) = "°" Then
                    i = i + 12
                    uu = uu + 2
                Else
                    i = i + 14 * 2
                    uu = uu + 2
                End If
            End If
            ' Wrap test: with su = 20, as peji passes, a line ends after 40 half-width units or
            ' once i passes 540 pixels, whichever comes first.
            If uu >= (su * 2) Or i > 27 * su Then
                ' If the character that would open the next line is "。", "，", "," or "｡", it is
                ' drawn at the end of this line instead. The appended space keeps st's length; the
                ' first Remove drops the character just drawn, and the pass's final Remove drops
                ' the punctuation.
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + i, yy)
                    st = st & " "
                    st = st.Remove(0, 1)
                End If

                ' New line: the offset and unit count reset and yy drops 40 pixels. xx is
                ' unchanged, so every line starts at the same left edge.
                uu = 0
                yy = yy + le1
                i = 0
            End If
            ' Consumes the character or group closer handled in this pass; the padding added by
            ' group markers keeps this Remove supplied.
            st = st.Remove(0, 1)
        Next
        ' Releases this call's scratch bitmap and its Graphics; the target g is a field and stays
        ' open.
        gm.Dispose() : imm.Dispose()
    End Sub
    ''' <summary>
    ''' Same layout and markers as gyou2, character for character, but drawing into img3 through g3,
    ''' which peji clears and copies per item. Widths, offsets and the wrap rule match gyou2, so a
    ''' layout change in one routine has to be repeated in the other to keep both outputs alike.
    ''' </summary>
    Sub gyou23(ByVal xx As Integer, ByVal yy As Integer, ByVal st As String, ByVal su As Integer)
        Dim i, j, k, l, le2, le1, rr, hh, uu, mm, o4, xx1, xx2, a1, kk As Integer
        Dim jj As String
        Dim hde As String
        Dim imm As New Bitmap(50, 100)
        Dim gm As Graphics = Graphics.FromImage(imm)

        le1 = 40
        yy = 12 + yy
        i = 0
        uu = 0
        For k = 1 To st.Length
            If Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z" Then
                g3.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + i, yy - 6 + 2)
                If Strings.Left(st, 1) = "m" Or Strings.Left(st, 1) = "w" Then
                    i = i + 22
                Else
                    i = i + 15
                End If
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "~" Then
                g3.DrawString("3", fntt, Brushes.Black, xx + i + 3, yy)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Í" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("(", fnt, Brushes.Black, -7, 0)
                g3.DrawImage(imm, xx + i + 5, yy - 12, 50, 200)
                i = i + 11
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ì" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString(")", fnt, Brushes.Black, -4, 0)
                g3.DrawImage(imm, xx + i + 3, yy - 12, 50, 200)
                i = i + 14 - 5 + 3
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ú" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("{", fnt, Brushes.Black, -7, 0)
                g3.DrawImage(imm, xx + i + 5, yy - 12, 50, 200)
                i = i + 11
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ù" Then
                gm.FillRectangle(Brushes.White, 0, 0, 50, 100)
                gm.DrawString("}", fnt, Brushes.Black, -4, 0)
                g3.DrawImage(imm, xx + i + 3, yy - 12, 50, 200)
                i = i + 14 - 5 + 3
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "&" Then
                ' Another root trace: "&5&" gives jj = "5". The group advances 1 × 16 + 24 = 40
                ' pixels, and the overline covers the last 16.
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("&")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                g3.DrawString("√", fnt, Brushes.Black, xx + i + 3, yy)
                g3.DrawString(jj, fnt, Brushes.Black, xx + i + 3 + 19, yy)
                i = i + jj.Length * 16 + 24
                uu = uu + jj.Length + 1
                g3.DrawLine(pen1b, xx + i - jj.Length * 16, yy + 1, xx + i, yy + 1)
            ElseIf Strings.Left(st, 1) = "@" Then
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("@")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                g3.DrawString(jj, fnt, Brushes.Black, xx + i + 3, yy)
                i = i + jj.Length * 16
                uu = uu + jj.Length
            ElseIf Strings.Left(st, 1) = "¢" Then
                st = st.Remove(0, 1) + "   "
                le2 = st.IndexOf("¢")
                jj = Strings.Left(st, le2)
                hde = ""
                For rr = 1 To jj.Length + 2
                    hde = hde & " "
                Next
                st = st.Remove(0, le2) & hde       ' 1文字目から文字数yを削除

                g3.DrawString(jj, fnt, Brushes.Black, xx + i + 3, yy)
                i = i + jj.Length * 16
                uu = uu + jj.Length
                g3.DrawArc(pen1b, xx + i - jj.Length * 8 - 8, yy - 2, 24, 10, 185, 170)
            ElseIf Strings.Left(st, 1) = "Æ" Then
                g3.DrawString("+", fnt, Brushes.Black, xx + i + 3, yy - 2)
                g3.DrawString("-", fnt, Brushes.Black, xx + i + 3, yy + 8)
                i = i + 17
                uu = uu + 1

            ElseIf Strings.Left(st, 1) = "^" Then
                g3.DrawString("2", fntt, Brushes.Black, xx + i + 3, yy)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ò" Then
                g3.DrawString("2", fntt, Brushes.Black, xx + i + 3, yy - 12)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "Ó" Then
                g3.DrawString("3", fntt, Brushes.Black, xx + i + 3, yy - 12)
                i = i + 12
                uu = uu + 1
            ElseIf Strings.Left(st, 1) = "#" Then
                ' Fraction trace for "#a/bc#": jj = "a" and hde = "bc", so the denominator is
                ' longer and the italic "a" shifts 7 pixels. j = 2 × 13 + 5 = 31, the bar runs
                ' from 5 to 44 pixels past the group start, and i advances 43.
                st = st.Remove(0, 1) + "  "
                le2 = st.IndexOf("/")
                jj = Strings.Left(st, le2)
                st = st.Remove(0, le2 + 1) & "                   　  "

                le2 = st.IndexOf("#")
                hde = Strings.Left(st, le2)
                st = st.Remove(0, le2) & "                    　 "
                i = i + 2
                If jj = "0" Then
                    g3.DrawString("0", fnt, Brushes.Black, xx + i, yy)
                    i = i + 15
                    uu = uu + 1
                ElseIf hde = "1" Then
                    g3.DrawString(jj, fnt, Brushes.Black, xx + i, yy)
                    i = i + jj.Length * 15
                    uu = uu + jj.Length
                ElseIf jj.Length < hde.Length Then
                    xx1 = (hde.Length - jj.Length) * 7

                    xx2 = xx + i + 5
                    a1 = 0
                    l = 0
                    mm = 0
                    o4 = 0
                    hh = 0
                    ' Inside a numerator, "Æ" and "^" draw plus-minus and a small 2 at the
                    ' numerator's height, taking 14 and 10 pixels.
                    For kk = 0 To jj.Length - 1
                        If jj.Substring(kk, 1) = "√" Then
                            g3.DrawString("√", fnt, Brushes.Black, xx2, yy - 12)
                            l = xx2 + 15 + 5  '√の終った点
                            xx2 = xx2 + 15 + 2
                            a1 = 6
                            o4 = 2
                        ElseIf jj.Substring(kk, 1) = "Æ" Then
                            g3.DrawString("+", fnt, Brushes.Black, xx2 + xx1, yy - 14)
                            g3.DrawString("-", fnt, Brushes.Black, xx2 + xx1, yy - 4)
                            xx2 = xx2 + 14
                        ElseIf jj.Substring(kk, 1) = "^" Then
                            g3.DrawString("2", fntt, Brushes.Black, xx2 + xx1 + 4, yy - 12)
                            xx2 = xx2 + 10
                        ElseIf jj.Substring(kk, 1) >= "a" And jj.Substring(kk, 1) <= "z" Then
                            g3.DrawString(jj.Substring(kk, 1), fntcc, Brushes.Black, xx2 + xx1, yy - 12 - 5 + 2)
                            xx2 = xx2 + 14
                        Else
                            g3.DrawString(jj.Substring(kk, 1), fnt, Brushes.Black, xx2 + xx1, yy - 12)
                            xx2 = xx2 + 14
                        End If
                        If a1 = 6 Then
                            If jj.Substring(kk, 1) = "+" Or jj.Substring(kk, 1) = "-" Then
                                hh = xx2 + 5 - 14
                            End If
                        End If
                    Next
                    If a1 = 6 Then
                        mm = xx2 + 5
                        If mm > hh And hh > 0 Then
                            g3.DrawLine(pen1b, l, yy - 11, hh, yy - 11)
                        Else
                            g3.DrawLine(pen1b, l, yy - 11, mm, yy - 11)
                        End If
                    End If
                    For kk = 0 To hde.Length - 1
                        If hde.Substring(kk, 1) >= "a" And hde.Substring(kk, 1) <= "z" Then
                            g3.DrawString(hde.Substring(kk, 1), fntcc, Brushes.Black, xx + i + 5 + 15 * kk, 23 + yy - 12 - 5 + 2)
                        Else
                            g3.DrawString(hde.Substring(kk, 1), fnt, Brushes.Black, xx + i + 5 + 15 * kk, 23 + yy - 12)
                        End If
                    Next

                    j = hde.Length * 13 + 5
                    g3.DrawLine(pen1b, xx + i + 5, 25 + yy - 12, xx + i + j + 13, 25 + yy - 12)
                    i = i + j + 7 + 5
                    uu = uu + hde.Length + 1
                Else
                    xx1 = (jj.Length - hde.Length) * 7
                    xx2 = xx + i + 5
                    a1 = 0
                    l = 0
                    mm = 0
                    o4 = 0
                    hh = 0
                    For kk = 0 To jj.Length - 1
                        If jj.Substring(kk, 1) = "√" Then
                            g3.DrawString("√", fnt, Brushes.Black, xx2, yy - 12)
                            l = xx2 + 15 + 5    '√の終った点
                            xx2 = xx2 + 15 + 2
                            a1 = 6
                            o4 = 2
                        ElseIf jj.Substring(kk, 1) = "Æ" Then
                            g3.DrawString("+", fnt, Brushes.Black, xx2, yy - 14)
                            g3.DrawString("-", fnt, Brushes.Black, xx2, yy - 4)
                            xx2 = xx2 + 14
                        ElseIf jj.Substring(kk, 1) = "^" Then
                            g3.DrawString("2", fntt, Brushes.Black, xx2 + 4, yy - 12)
                            xx2 = xx2 + 10
                        ElseIf jj.Substring(kk, 1) >= "a" And jj.Substring(kk, 1) <= "z" Then
                            g3.DrawString(jj.Substring(kk, 1), fntcc, Brushes.Black, xx2, yy - 12 - 5 + 2)
                            xx2 = xx2 + 14
                        Else
                            g3.DrawString(jj.Substring(kk, 1), fnt, Brushes.Black, xx2, yy - 12)
                            xx2 = xx2 + 14
                        End If
                        If a1 = 6 Then
                            If jj.Substring(kk, 1) = "+" Or jj.Substring(kk, 1) = "-" Then
                                hh = xx2 + 5 - 14
                            End If
                        End If
                    Next
                    If a1 = 6 Then
                        mm = xx2 + 5
                        If mm > hh And hh > 0 Then
                            g3.DrawLine(pen1b, l, yy - 11, hh, yy - 11)
                        Else
                            g3.DrawLine(pen1b, l, yy - 11, mm, yy - 11)
                        End If
                    End If

                    For kk = 0 To hde.Length - 1
                        If hde.Substring(kk, 1) >= "a" And hde.Substring(kk, 1) <= "z" Then
                            g3.DrawString(hde.Substring(kk, 1), fntcc, Brushes.Black, xx + i + 5 + xx1 + o4 + 15 * kk, 23 + yy - 12 - 5 + 2)
                        Else
                            g3.DrawString(hde.Substring(kk, 1), fnt, Brushes.Black, xx + i + 5 + xx1 + o4 + 15 * kk, 23 + yy - 12)
                        End If
                    Next
                    j = jj.Length * 14 + 5
                    g3.DrawLine(pen1b, xx + i + 5, 25 + yy - 12, xx + i + j + 7 + a1, 25 + yy - 12)
                    i = i + j + 7 + 5 + a1 - 5
                    uu = uu + jj.Length + 1
                End If
            Else
                ' Example: the "(1)" prefix that peji adds is three half-width characters, taking
                ' 42 pixels and 3 units before the problem text starts.
                g3.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + i, yy)
                If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                    i = i + 14
                    uu = uu + 1
                ElseIf Strings.Left(st, 1) = "°" Then
                    i = i + 12
                    uu = uu + 2
                Else
                    i = i + 14 * 2
                    uu = uu + 2
                End If
            End If
            ' For half-width text the pixel test trips first: after 39 characters, i = 546 > 540
            ' while uu = 39. For full-width text both tests trip together after 20 characters (uu
            ' = 40, i = 560).
            If uu >= (su * 2) Or i > 27 * su Then
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g3.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + i, yy)
                    st = st & " "
                    st = st.Remove(0, 1)
                End If

                uu = 0
                yy = yy + le1
                i = 0
            End If
            st = st.Remove(0, 1)
        Next
        gm.Dispose() : imm.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a page onto canvas through gc and returns a copy of it: the title at the top, then
    ''' texts(1) to texts(30) in two columns of fifteen, each after its number (1) to (30), drawn
    ''' through gyou23 into img3 and copied. 太字 (RadioButton1) draws in fntn what gyou23 and the
    ''' title draw in fnt.
    ''' </summary>
    Function peji(texts() As String, title As String) As Bitmap
        ' Saves the current default font so it can be restored at the end. Later gyou2 and gyou23
        ' calls made outside peji then draw in the regular face again.
        Dim fnt0 As Font = fnt
        If RadioButton1.Checked Then fnt = fntn
        gc.Clear(Color.White)
        gc.DrawString(title, fnt, Brushes.Black, 60, 40)
        ' Item n goes to column (n − 1) \ 15 and row (n − 1) Mod 15, so n = 16 lands at column 1,
        ' row 0: x 680, y 150. texts must hold indexes 1 to 30; texts(0) is never read.
        For n As Integer = 1 To 30
            ' img3 is cleared per item so nothing from the previous item survives. gyou23 starts
            ' at x 0 and y 22 (10 + 12).
            g3.Clear(Color.White)
            gyou23(0, 10, "(" & n & ")" & texts(n), 20)
            ' Only the top 300 × 100 pixels of img3 are copied, 1:1. That holds the line at y 22
            ' and the first wrapped line at y 62; anything below y 100 is not copied.
            gc.DrawImage(img3, New Rectangle(60 + ((n - 1) \ 15) * 620, 150 + ((n - 1) Mod 15) * 118, 300, 100), New Rectangle(0, 0, 300, 100), GraphicsUnit.Pixel)
        Next
        fnt = fnt0
        ' Returns a new Bitmap built from canvas, so the caller's image stays as it is when canvas
        ' is redrawn for another page.
        Return New Bitmap(canvas)
    End Function
    ''' <summary>
    ''' Fills mondai(1..30) and monkotas(1..30) from the codes in ComboBox1 to ComboBox30, with slot
    ''' i taking ComboBox i. The local za, kota11 and kota22 hide the class fields of the same
    ''' names, so those fields are not changed here.
    ''' </summary>
    Sub mon1()
        Dim monnum1 As Integer
        Dim kami As String
        Dim kota11, kota22 As String
        Dim hanpuku As Boolean
        Dim monsuu As Integer
        Dim za(2) As String
        kami = ""

        ' Thirty slots, matching the thirty combo boxes and peji's thirty positions.
        monsuu = 30    '問題数を入力

        ' Clearing first stops problems from the previous run from counting as repeats.
        For j As Integer = 1 To monsuu  '""で数列として入力
            mondai(j) = ""
        Next
        monnum1 = 0 '乱数で数値を変える番号を0にする

        ' monnum1 rises in step with i, so slot i's results are stored at index i.
        For i As Integer = 1 To monsuu
            monnum1 = monnum1 + 1
            ' Each pass reruns the slot's generator through kensaku. The loop ends only when the
            ' new problem text matches none of the stored slots. The chain of Ifs below picks
            ' exactly one combo box for the current i.
            Do               '同じ問題を弾く
                kota22 = ""
                kota11 = ""
                hanpuku = False
                If i = 1 Then
                    kami = ComboBox1.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 2 Then
                    kami = ComboBox2.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 3 Then
                    kami = ComboBox3.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 4 Then
                    kami = ComboBox4.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 5 Then
                    kami = ComboBox5.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 6 Then
                    kami = ComboBox6.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 7 Then
                    kami = ComboBox7.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 8 Then
                    kami = ComboBox8.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 9 Then
                    kami = ComboBox9.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 10 Then
                    kami = ComboBox10.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 11 Then
                    kami = ComboBox11.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 12 Then
                    kami = ComboBox12.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 13 Then
                    kami = ComboBox13.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 14 Then
                    kami = ComboBox14.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 15 Then
                    kami = ComboBox15.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 16 Then
                    kami = ComboBox16.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 17 Then
                    kami = ComboBox17.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 18 Then
                    kami = ComboBox18.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 19 Then
                    kami = ComboBox19.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 20 Then
                    kami = ComboBox20.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 21 Then
                    kami = ComboBox21.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 22 Then
                    kami = ComboBox22.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 23 Then
                    kami = ComboBox23.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 24 Then
                    kami = ComboBox24.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 25 Then
                    kami = ComboBox25.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 26 Then
                    kami = ComboBox26.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 27 Then
                    kami = ComboBox27.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 28 Then
                    kami = ComboBox28.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 29 Then
                    kami = ComboBox29.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                If i = 30 Then
                    kami = ComboBox30.Text
                    za = kensaku(kami)
                    kota11 = za(0)
                    kota22 = za(1)
                End If
                ' Compares the new problem with slots 1 to 29. Only the problem text is checked,
                ' so two problems with equal answers are both kept.
                For j As Integer = 1 To monsuu - 1
                    If kota11 = mondai(j) Then  '前の問題と同じなら抽出し直す
                        hanpuku = True
                    End If

                Next

            Loop While hanpuku = True  '問題が重複しないかチェック
            ' The accepted problem and its answer are stored at the same index.
            mondai(monnum1) = kota11
            monkotas(monnum1) = kota22
        Next
    End Sub


    ''' <summary>
    ''' Maps a type code, in either case, to a generator on Form11, Form21 or Form31 (A, B or C),
    ''' runs it, and then reads that form's dai and kota as problem and answer. Returns a
    ''' three-element array in which only 0 (problem) and 1 (answer) are set. An unknown code
    ''' returns two empty strings.
    ''' </summary>
    Function kensaku(st As String) As String()
        Dim kota1, kota2 As String
        Dim kotta(2) As String
        kota1 = ""
        kota2 = ""

        ' UCase lets "a1" and "A1" reach the same case. Each case calls its generator first and
        ' only then reads dai and kota, because those fields hold whatever that generator set
        ' last.
        Select Case UCase(st)

            ' The letter picks the form and the digit picks the routine: An calls
            ' Form11.Nijiequ1n, Bn calls Form21.Nijiequ2n and Cn calls Form31.Nijiequ3n, each
            ' through the form's default instance.
            Case "A1"

                Form11.Nijiequ11()
                kota1 = Form11.dai
                kota2 = Form11.kota
            Case "A2"

                Form11.Nijiequ12()
                kota1 = Form11.dai
                kota2 = Form11.kota


            Case "A3"

                Form11.Nijiequ13()
                kota1 = Form11.dai
                kota2 = Form11.kota

            Case "A4"

                Form11.Nijiequ14()
                kota1 = Form11.dai
                kota2 = Form11.kota
            Case "A5"

                Form11.Nijiequ15()
                kota1 = Form11.dai
                kota2 = Form11.kota
            Case "A6"

                Form11.Nijiequ16()
                kota1 = Form11.dai
                kota2 = Form11.kota
            Case "A7"

                Form11.Nijiequ17()
                kota1 = Form11.dai
                kota2 = Form11.kota


            Case "B1"

                Form21.Nijiequ21()
                kota1 = Form21.dai
                kota2 = Form21.kota
            Case "B2"

                Form21.Nijiequ22()
                kota1 = Form21.dai
                kota2 = Form21.kota


            Case "B3"

                Form21.Nijiequ23()
                kota1 = Form21.dai
                kota2 = Form21.kota

            Case "B4"

                Form21.Nijiequ24()
                kota1 = Form21.dai
                kota2 = Form21.kota
            Case "B5"

                Form21.Nijiequ25()
                kota1 = Form21.dai
                kota2 = Form21.kota
            Case "B6"

                Form21.Nijiequ26()
                kota1 = Form21.dai
                kota2 = Form21.kota
            Case "B7"

                Form21.Nijiequ27()
                kota1 = Form21.dai
                kota2 = Form21.kota


            Case "C1"

                Form31.Nijiequ31()
                kota1 = Form31.dai
                kota2 = Form31.kota
            Case "C2"

                Form31.Nijiequ32()
                kota1 = Form31.dai
                kota2 = Form31.kota


            Case "C3"

                Form31.Nijiequ33()
                kota1 = Form31.dai
                kota2 = Form31.kota

            Case "C4"

                Form31.Nijiequ34()
                kota1 = Form31.dai
                kota2 = Form31.kota
            Case "C5"

                Form31.Nijiequ35()
                kota1 = Form31.dai
                kota2 = Form31.kota
            Case "C6"

                Form31.Nijiequ36()
                kota1 = Form31.dai
                kota2 = Form31.kota
            Case "C7"

                Form31.Nijiequ37()
                kota1 = Form31.dai
                kota2 = Form31.kota

        End Select
        ' The pair is filled after the Select, so every code, known or not, returns the problem at
        ' index 0 and the answer at index 1.
        kotta(0) = kota1
        kotta(1) = kota2
        kensaku = kotta
    End Function
    ''' <summary>
    ''' Generates only when every slot holds a listed code. FindStringExact returns -1 for text that
    ''' matches no item; it ignores case, so "a1" passes and kensaku's UCase maps it. The first
    ''' failing slot is named, and nothing is generated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ComboBox1.FindStringExact(ComboBox1.Text) = -1 Then
            MessageBox.Show("(1)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox2.FindStringExact(ComboBox2.Text) = -1 Then
            MessageBox.Show("(2)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox3.FindStringExact(ComboBox3.Text) = -1 Then
            MessageBox.Show("(3)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox4.FindStringExact(ComboBox4.Text) = -1 Then
            MessageBox.Show("(4)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox5.FindStringExact(ComboBox5.Text) = -1 Then
            MessageBox.Show("(5)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox6.FindStringExact(ComboBox6.Text) = -1 Then
            MessageBox.Show("(6)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox7.FindStringExact(ComboBox7.Text) = -1 Then
            MessageBox.Show("(7)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox8.FindStringExact(ComboBox8.Text) = -1 Then
            MessageBox.Show("(8)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox9.FindStringExact(ComboBox9.Text) = -1 Then
            MessageBox.Show("(9)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox10.FindStringExact(ComboBox10.Text) = -1 Then
            MessageBox.Show("(10)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox11.FindStringExact(ComboBox11.Text) = -1 Then
            MessageBox.Show("(11)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox12.FindStringExact(ComboBox12.Text) = -1 Then
            MessageBox.Show("(12)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox13.FindStringExact(ComboBox13.Text) = -1 Then
            MessageBox.Show("(13)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox14.FindStringExact(ComboBox14.Text) = -1 Then
            MessageBox.Show("(14)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox15.FindStringExact(ComboBox15.Text) = -1 Then
            MessageBox.Show("(15)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox16.FindStringExact(ComboBox16.Text) = -1 Then
            MessageBox.Show("(16)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox17.FindStringExact(ComboBox17.Text) = -1 Then
            MessageBox.Show("(17)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox18.FindStringExact(ComboBox18.Text) = -1 Then
            MessageBox.Show("(18)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox19.FindStringExact(ComboBox19.Text) = -1 Then
            MessageBox.Show("(19)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox20.FindStringExact(ComboBox20.Text) = -1 Then
            MessageBox.Show("(20)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox21.FindStringExact(ComboBox21.Text) = -1 Then
            MessageBox.Show("(21)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox22.FindStringExact(ComboBox22.Text) = -1 Then
            MessageBox.Show("(22)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox23.FindStringExact(ComboBox23.Text) = -1 Then
            MessageBox.Show("(23)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox24.FindStringExact(ComboBox24.Text) = -1 Then
            MessageBox.Show("(24)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox25.FindStringExact(ComboBox25.Text) = -1 Then
            MessageBox.Show("(25)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox26.FindStringExact(ComboBox26.Text) = -1 Then
            MessageBox.Show("(26)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox27.FindStringExact(ComboBox27.Text) = -1 Then
            MessageBox.Show("(27)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox28.FindStringExact(ComboBox28.Text) = -1 Then
            MessageBox.Show("(28)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox29.FindStringExact(ComboBox29.Text) = -1 Then
            MessageBox.Show("(29)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If
        If ComboBox30.FindStringExact(ComboBox30.Text) = -1 Then
            MessageBox.Show("(30)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい")
            Exit Sub
        End If

        ' mon1 fills mondai and monkotas before the two forms reopen. Closing each first discards
        ' the open default instance, so Show brings up a newly loaded one.
        Call mon1()
        Form36.Close()
        Form36.Show()
        Form37.Close()
        Form37.Show()
    End Sub

    ''' <summary>
    ''' Closes the two forms that Button1 opens together with this one.
    ''' </summary>
    Private Sub Form35_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Form36.Close()
        Form37.Close()

    End Sub

    ''' <summary>
    ''' Copies the group picker ComboBox31 into slots 1 to 5. Button3 to Button7 do the same for
    ''' slots 6–10 from ComboBox32, through slots 26–30 from ComboBox36. The text is copied as
    ''' typed, so Button1 still checks it.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ComboBox1.Text = ComboBox31.Text
        ComboBox2.Text = ComboBox31.Text
        ComboBox3.Text = ComboBox31.Text
        ComboBox4.Text = ComboBox31.Text
        ComboBox5.Text = ComboBox31.Text
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ComboBox6.Text = ComboBox32.Text
        ComboBox7.Text = ComboBox32.Text
        ComboBox8.Text = ComboBox32.Text
        ComboBox9.Text = ComboBox32.Text
        ComboBox10.Text = ComboBox32.Text
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ComboBox11.Text = ComboBox33.Text
        ComboBox12.Text = ComboBox33.Text
        ComboBox13.Text = ComboBox33.Text
        ComboBox14.Text = ComboBox33.Text
        ComboBox15.Text = ComboBox33.Text
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ComboBox16.Text = ComboBox34.Text
        ComboBox17.Text = ComboBox34.Text
        ComboBox18.Text = ComboBox34.Text
        ComboBox19.Text = ComboBox34.Text
        ComboBox20.Text = ComboBox34.Text
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ComboBox21.Text = ComboBox35.Text
        ComboBox22.Text = ComboBox35.Text
        ComboBox23.Text = ComboBox35.Text
        ComboBox24.Text = ComboBox35.Text
        ComboBox25.Text = ComboBox35.Text
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ComboBox26.Text = ComboBox36.Text
        ComboBox27.Text = ComboBox36.Text
        ComboBox28.Text = ComboBox36.Text
        ComboBox29.Text = ComboBox36.Text
        ComboBox30.Text = ComboBox36.Text
    End Sub

    ''' <summary>
    ''' Saves the thirty slot codes to the file named in ComboBox37 inside dataNE33, replacing any
    ''' file of that name.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' StreamWriterオブジェクトの作成
        Dim sw As System.IO.StreamWriter = Nothing

        ' GetFullPath resolves the relative folder against the process's current directory.
        ' Directory.Exists gives a Boolean, and comparing it with 0 is true when the folder is
        ' missing; the user is then told and the folder is created.
        Dim dataDir As String = System.IO.Path.GetFullPath(".\dataNE33\")

        'フォルダーが存在するかどうか
        If System.IO.Directory.Exists(dataDir) = 0 Then
            MessageBox.Show("フォルダー[" & dataDir & "]は存在しませんので，作成します。")

            'フォルダーの作成
            System.IO.Directory.CreateDirectory(dataDir)
        End If

        ' An empty name stops here, after the folder has already been created.
        If ComboBox37.Text = "" Then
            MessageBox.Show("ファイル名がありません。")
            Exit Sub
        End If
        ' Each code is written followed by a comma and no line break, so the file is a single line
        ' ending in a comma, such as "C1,C2,...,A7,". Button9 reads it back by splitting that
        ' line. Both sides use Shift_JIS.
        Try
            'StreamWriterオブジェクトの作成
            sw = New System.IO.StreamWriter(dataDir & ComboBox37.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))

            'コンボボックスのテキストを書き込む
            sw.Write(ComboBox1.Text & ",")
            sw.Write(ComboBox2.Text & ",")
            sw.Write(ComboBox3.Text & ",")
            sw.Write(ComboBox4.Text & ",")
            sw.Write(ComboBox5.Text & ",")

            sw.Write(ComboBox6.Text & ",")
            sw.Write(ComboBox7.Text & ",")
            sw.Write(ComboBox8.Text & ",")
            sw.Write(ComboBox9.Text & ",")
            sw.Write(ComboBox10.Text & ",")

            sw.Write(ComboBox11.Text & ",")
            sw.Write(ComboBox12.Text & ",")
            sw.Write(ComboBox13.Text & ",")
            sw.Write(ComboBox14.Text & ",")
            sw.Write(ComboBox15.Text & ",")

            sw.Write(ComboBox16.Text & ",")
            sw.Write(ComboBox17.Text & ",")
            sw.Write(ComboBox18.Text & ",")
            sw.Write(ComboBox19.Text & ",")
            sw.Write(ComboBox20.Text & ",")

            sw.Write(ComboBox21.Text & ",")
            sw.Write(ComboBox22.Text & ",")
            sw.Write(ComboBox23.Text & ",")
            sw.Write(ComboBox24.Text & ",")
            sw.Write(ComboBox25.Text & ",")

            sw.Write(ComboBox26.Text & ",")
            sw.Write(ComboBox27.Text & ",")
            sw.Write(ComboBox28.Text & ",")
            sw.Write(ComboBox29.Text & ",")
            sw.Write(ComboBox30.Text & ",")
        Catch ex As Exception
            ' Errors such as an invalid file name or denied access are reported here; Finally
            ' still closes the writer if it was created.
            MessageBox.Show(ex.Message, "保存できませんでした。")
        Finally
            'StreamWriterオブジェクトを閉じる
            If sw Is Nothing = False Then
                ' sw stays Nothing when the constructor throws, so only an opened writer is
                ' closed; Close flushes the buffered text to the file.
                sw.Close()
                sw.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads thirty codes from the file named in ComboBox38 back into ComboBox1 to ComboBox30.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click


        Dim sr As System.IO.StreamReader = Nothing

        Dim dataDir As String = System.IO.Path.GetFullPath(".\dataNE33\")

        If ComboBox38.Text = "" Then
            MessageBox.Show("ファイル名が選択されていません。")
            Exit Sub
        End If
        ' The chosen name is joined to the folder path; unlike Button8, this handler does not
        ' create the folder.
        dataDir = dataDir & ComboBox38.Text
        ' Only the first line is read and split on commas; a file from Button8 gives 31 fields,
        ' and the last, empty one is ignored. With fewer than 30 fields, the first missing index
        ' throws after the earlier boxes are filled. An empty file makes ReadLine return Nothing,
        ' so Split throws. Either way, Catch shows the message.
        Try
            'StreamReaderオブジェクトの作成
            sr = New System.IO.StreamReader(dataDir, System.Text.Encoding.GetEncoding("shift_jis"))

            'すべてコンボボックスに書き込む
            Dim z() As String = sr.ReadLine.Split(","c)
            ComboBox1.Text = z(0)
            ComboBox2.Text = z(1)
            ComboBox3.Text = z(2)
            ComboBox4.Text = z(3)
            ComboBox5.Text = z(4)

            ComboBox6.Text = z(5)
            ComboBox7.Text = z(6)
            ComboBox8.Text = z(7)
            ComboBox9.Text = z(8)
            ComboBox10.Text = z(9)

            ComboBox11.Text = z(10)
            ComboBox12.Text = z(11)
            ComboBox13.Text = z(12)
            ComboBox14.Text = z(13)
            ComboBox15.Text = z(14)

            ComboBox16.Text = z(15)
            ComboBox17.Text = z(16)
            ComboBox18.Text = z(17)
            ComboBox19.Text = z(18)
            ComboBox20.Text = z(19)

            ComboBox21.Text = z(20)
            ComboBox22.Text = z(21)
            ComboBox23.Text = z(22)
            ComboBox24.Text = z(23)
            ComboBox25.Text = z(24)

            ComboBox26.Text = z(25)
            ComboBox27.Text = z(26)
            ComboBox28.Text = z(27)
            ComboBox29.Text = z(28)
            ComboBox30.Text = z(29)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "呼込できませんでした。")
        Finally
            'StreamReaderオブジェクトを閉じる
            If sr Is Nothing = False Then
                ' Once opened, the reader is closed whether or not the read succeeded.
                sr.Close()
                sr.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both file lists on every mouse move over ComboBox37, creating dataNE33 first if it
    ''' is missing, so the save list shows files added since the last move.
    ''' </summary>
    Private Sub ComboBox37_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBox37.MouseMove

        Dim dataDir As String = System.IO.Path.GetFullPath(".\dataNE33\")
        'フォルダーが存在するかどうか
        If System.IO.Directory.Exists(dataDir) = 0 Then
            MessageBox.Show("フォルダー[" & dataDir & "]は存在しませんので，作成します。")

            'フォルダーの作成
            System.IO.Directory.CreateDirectory(dataDir)
        End If

        ' Both lists are cleared before refilling so names are not added twice. Each gets every
        ' file name in the folder, whatever its extension, without the path.
        ComboBox37.Items.Clear()
        ComboBox38.Items.Clear()

        For Each csvFile As String In System.IO.Directory.GetFiles(dataDir)
            ComboBox37.Items.Add(System.IO.Path.GetFileName(csvFile))

        Next

        For Each csvFile As String In System.IO.Directory.GetFiles(dataDir)
            ComboBox38.Items.Add(System.IO.Path.GetFileName(csvFile))

        Next
    End Sub

    ''' <summary>
    ''' Same refresh as ComboBox37_MouseMove, triggered from the load list.
    ''' </summary>
    Private Sub ComboBox38_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBox38.MouseMove

        Dim dataDir As String = System.IO.Path.GetFullPath(".\dataNE33\")
        'フォルダーが存在するかどうか
        If System.IO.Directory.Exists(dataDir) = 0 Then
            MessageBox.Show("フォルダー[" & dataDir & "]は存在しませんので，作成します。")

            'フォルダーの作成
            System.IO.Directory.CreateDirectory(dataDir)
        End If

        ComboBox37.Items.Clear()
        ComboBox38.Items.Clear()

        For Each csvFile As String In System.IO.Directory.GetFiles(dataDir)
            ComboBox37.Items.Add(System.IO.Path.GetFileName(csvFile))

        Next

        For Each csvFile As String In System.IO.Directory.GetFiles(dataDir)
            ComboBox38.Items.Add(System.IO.Path.GetFileName(csvFile))

        Next
    End Sub


    ''' <summary>
    ''' Clears, then fills, the thirty slot boxes and the six group pickers with the same twenty-one
    ''' codes; clearing first keeps a reload from doubling the lists. ComboBox37 and ComboBox38 are
    ''' filled only on mouse move.
    ''' </summary>
    Private Sub Form35_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()

        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBox8.Items.Clear()
        ComboBox9.Items.Clear()
        ComboBox10.Items.Clear()

        ComboBox11.Items.Clear()
        ComboBox12.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox15.Items.Clear()

        ComboBox16.Items.Clear()
        ComboBox17.Items.Clear()
        ComboBox18.Items.Clear()
        ComboBox19.Items.Clear()
        ComboBox20.Items.Clear()

        ComboBox21.Items.Clear()
        ComboBox22.Items.Clear()
        ComboBox23.Items.Clear()
        ComboBox24.Items.Clear()
        ComboBox25.Items.Clear()

        ComboBox26.Items.Clear()
        ComboBox27.Items.Clear()
        ComboBox28.Items.Clear()
        ComboBox29.Items.Clear()
        ComboBox30.Items.Clear()

        ComboBox31.Items.Clear()
        ComboBox32.Items.Clear()
        ComboBox33.Items.Clear()
        ComboBox34.Items.Clear()
        ComboBox35.Items.Clear()
        ComboBox36.Items.Clear()

        ' The list runs C, B, A; these twenty-one codes are exactly the ones kensaku recognises.
        Dim strMonk As String() = {"C1", "C2", "C3", "C4", "C5", "C6", "C7", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "A1", "A2", "A3", "A4", "A5", "A6", "A7"}
        ComboBox1.Items.AddRange(strMonk)
        ComboBox2.Items.AddRange(strMonk)
        ComboBox3.Items.AddRange(strMonk)
        ComboBox4.Items.AddRange(strMonk)
        ComboBox5.Items.AddRange(strMonk)

        ComboBox6.Items.AddRange(strMonk)
        ComboBox7.Items.AddRange(strMonk)
        ComboBox8.Items.AddRange(strMonk)
        ComboBox9.Items.AddRange(strMonk)
        ComboBox10.Items.AddRange(strMonk)

        ComboBox11.Items.AddRange(strMonk)
        ComboBox12.Items.AddRange(strMonk)
        ComboBox13.Items.AddRange(strMonk)
        ComboBox14.Items.AddRange(strMonk)
        ComboBox15.Items.AddRange(strMonk)

        ComboBox16.Items.AddRange(strMonk)
        ComboBox17.Items.AddRange(strMonk)
        ComboBox18.Items.AddRange(strMonk)
        ComboBox19.Items.AddRange(strMonk)
        ComboBox20.Items.AddRange(strMonk)

        ComboBox21.Items.AddRange(strMonk)
        ComboBox22.Items.AddRange(strMonk)
        ComboBox23.Items.AddRange(strMonk)
        ComboBox24.Items.AddRange(strMonk)
        ComboBox25.Items.AddRange(strMonk)

        ComboBox26.Items.AddRange(strMonk)
        ComboBox27.Items.AddRange(strMonk)
        ComboBox28.Items.AddRange(strMonk)
        ComboBox29.Items.AddRange(strMonk)
        ComboBox30.Items.AddRange(strMonk)

        ComboBox31.Items.AddRange(strMonk)
        ComboBox32.Items.AddRange(strMonk)
        ComboBox33.Items.AddRange(strMonk)
        ComboBox34.Items.AddRange(strMonk)
        ComboBox35.Items.AddRange(strMonk)
        ComboBox36.Items.AddRange(strMonk)
    End Sub
End Class
