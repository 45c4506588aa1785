' Collects one of seven problem codes for each of thirty slots and, when asked, turns each slot
' into a problem and answer by running the matching Form11 generator, storing them from index 1 in
' mondai and monkotas before reopening Form16 and Form17. Slot choices can be copied five at a
' time, saved as one comma-separated line under dataNE11 and read back. gyou2 and gyou23 lay out a
' marked-up string with fractions, roots, brackets and small exponents on the shared bitmaps img
' and img3, and peji stacks thirty such strings from img3 onto canvas as a two-column page.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

''' <summary>
''' Drawing surfaces, fonts and result arrays are fields shared by every method, so each drawing
''' call paints over whatever the previous call left unless the surface is cleared first; peji
''' clears canvas and img3, while gyou2 and gyou23 never clear img or img3 themselves.
''' </summary>
Public Class Form15

    'イメージコンポーネントを出力する

    Public canvas As New Bitmap(1300, 1935)
    ''' <summary>
    ''' canvas is the 1300x1935 page that peji composes, and gc stays bound to it for the life of
    ''' the form. Thirty items in rows 118 px apart, starting at y 150 and 100 px tall, end at y
    ''' 1902, inside that height.
    ''' </summary>
    Public gc As Graphics = Graphics.FromImage(canvas)

    Public kotacan1 As New Bitmap(600, 600)
    Private gc1 As Graphics = Graphics.FromImage(kotacan1)
    Public g4can1 As New Bitmap(600, 50)
    Private g4c1 As Graphics = Graphics.FromImage(g4can1)

    '#######################################################################################################
    '操作変数
    Private img As New Bitmap(1300, 600)
    ''' <summary>
    ''' img is the 1300x600 surface that gyou2 draws on through g; gyou2 returns nothing, so its
    ''' whole output is what it leaves on img.
    ''' </summary>
    Private g As Graphics = Graphics.FromImage(img)
    Private img2 As New Bitmap(600, 600)
    Private g2 As Graphics = Graphics.FromImage(img2)
    Private img3 As New Bitmap(300, 600)
    ''' <summary>
    ''' img3 (300x600) is gyou23's surface; peji clears it before every item and copies only its top
    ''' 300x100 region to canvas.
    ''' </summary>
    Private g3 As Graphics = Graphics.FromImage(img3)
    Private img4 As New Bitmap(600, 600)
    Private g4 As Graphics = Graphics.FromImage(img4)
    Private pic As New Bitmap(600, 600)
    Private pg As Graphics = Graphics.FromImage(pic)

    'フォントオブジェクト

    Private fntcm As New Font("Times New Roman", 23)
    Private fnts As New Font("ＭＳ Ｐ明朝", 16)

    ''' <summary>
    ''' fnt is the regular text font for gyou2, gyou23 and the page title. peji swaps this field to
    ''' fntn for the duration of one page, so any drawing that reads fnt meanwhile comes out bold.
    ''' </summary>
    Private fnt As New Font("ＭＳ 明朝", 20)
    Private fntn As New Font("ＭＳ 明朝", 20, FontStyle.Bold)
    Private fnti As New Font("ＭＳ 明朝", 20, FontStyle.Italic)
    Private fntc As New Font("Times New Roman", 26)
    ''' <summary>
    ''' fntcc is the italic face for lower-case letters a to z, both on the text row and inside
    ''' fractions; those letters are drawn 4 px above the row's other text (yy - 6 + 2).
    ''' </summary>
    Private fntcc As New Font("Times New Roman", 22, FontStyle.Italic)
    Private fntg As New Font("ＭＳ 明朝", 16)
    Private fntgi As New Font("ＭＳ 明朝", 16, FontStyle.Italic)
    Private fntge As New Font("Times New Roman", 16, FontStyle.Italic)
    Private fnt1 As New Font("ＭＳ Ｐゴシック", 20)
    ''' <summary>
    ''' fntt is the small face for the digits 2 and 3 that the ^, ~, Ò and Ó markers produce.
    ''' </summary>
    Private fntt As New Font("ＭＳ Ｐゴシック", 12)

    Private fnte As New Font("Times New Roman", 32, FontStyle.Italic)

    'ペンオブジェクト
    Private pen1b As New Pen(Color.Black, 1)
    Private pen2b As New Pen(Color.Black, 2)
    Private pen3b As New Pen(Color.Black, 3)
    Private pen4b As New Pen(Color.Black, 4)
    Private hpen As New Pen(Color.Black, 1)
    Private npen As New Pen(Color.Black, 1)
    Private pen1r As New Pen(Color.Red, 1)

    Private rnd As New Random

    '####################################################################################################
    '変数の準備
    '----------------------------------------------------------------------------------------------------
    Public monkota(100) As String
    ''' <summary>
    ''' monkotas receives each answer from mon1, slot i at index i for i from 1 to 30; mon1 never
    ''' writes index 0.
    ''' </summary>
    Public monkotas(100) As String


    ''' <summary>
    ''' mondai holds the problem strings built by mon1 at indices 1 to 30; mon1 blanks them first
    ''' and also compares each new problem against them to reject repeats.
    ''' </summary>
    Public mondai(120) As String
    ''' <summary>
    ''' monnum is set to 30 by mon1 and bounds its loops.
    ''' </summary>
    Public monnum As Integer
    ''' <summary>
    ''' kensaku declares locals named kota1 and kota2, which hide these fields inside that method,
    ''' just as mon1 hides za, kota11 and kota22.
    ''' </summary>
    Public dai As String, kota As String, dai1 As String, dai2 As String, zan1 As String, zan2 As String, za(100) As String
    Public kota1 As String, kota2 As String, kota11 As String, kota22 As String

    ''' <summary>
    ''' Counts the bytes the string takes in Shift_JIS; gyou2 and gyou23 treat a character as
    ''' half-width when this equals its length (1 byte, e.g. A) and as full-width otherwise (2
    ''' bytes, e.g. あ).
    ''' </summary>
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function 'LenB

    ''' <summary>
    ''' Returns the last iLength characters, e.g. sRight("abcde", 2) gives "de"; a negative iLength
    ''' makes Substring throw.
    ''' </summary>
    Public Shared Function sRight(ByVal stTarget As String, ByVal iLength As Integer) As String

        'iLengthが文字列長以上の場合、文字列全体を返す
        If iLength > stTarget.Length Then
            Return stTarget
        End If

        ' When iLength equals the length, the start index is 0, so the whole string comes back in
        ' that case too.
        Return stTarget.Substring(stTarget.Length - iLength)

    End Function 'sRight

    ''' <summary>
    ''' Returns the first iLength characters, e.g. sLeft("abcde", 2) gives "ab"; a negative iLength
    ''' reaches Substring and throws.
    ''' </summary>
    Public Shared Function sLeft(ByVal stTarget As String, ByVal iLength As Integer) As String

        'iLengthが文字列長以上の場合、文字列全体を返す
        If iLength > stTarget.Length Then
            Return stTarget
        Else
            Return stTarget.Substring(0, iLength)
        End If

    End Function 'sLeft

    '#################################################
    '文字列を行出す
    '#################################################

    Public Sub gyou2(xx As Integer, yy As Integer, st As String, su As Integer)
        ' Draws st on img through g, starting at (xx, yy + 12) and breaking into 40 px lines. Each
        ' pass consumes the first character of st (marker segments consume more), advances ax in
        ' pixels and a in half-width units, and wraps once a reaches su * 2 or ax passes 27 * su.
        ' Plain characters use fnt, letters a to z use fntcc, and the markers below draw brackets,
        ' roots, fractions and small digits.
        Dim ix As Integer, ix1 As Integer, k As Integer, i As Integer, ib As Integer, sy As String, sk As String, sa As String
        Dim sy1 As String

        'イメージコンポーネントを出力する
        Dim zimg As New Bitmap(50, 100)
        Dim zg As Graphics = Graphics.FromImage(zimg)

        ' iy is the line pitch: after each wrap yy grows by 40 and ax restarts at 0.
        Dim iy As Integer = 40
        yy = 12 + yy
        Dim a As Integer
        Dim ax As Integer = 0
        ' k1 to k4 and ka track a root sign inside a fraction's numerator. k1 = 6 marks that a
        ' root was seen and widens the bar by 6, k2 is where its overline starts, k3 where the
        ' numerator ends, k4 just past the start of the last + or - after the root, and ka = 2
        ' shifts the denominator right.
        Dim k1 As Integer, k2 As Integer, k3 As Integer, k4 As Integer, ka As Integer

        ' The bound st.Length is read once when the loop starts, giving one pass per character of
        ' the original string. Segment markers eat several characters in one pass and append
        ' padding spaces, so the Remove(0, 1) at the end of every later pass still has a character
        ' to take.
        For i = 1 To st.Length

            ' Select Case True runs the first Case whose condition holds, so order matters: a to z
            ' is tested before the markers, and anything unmatched falls to Case Else.
            Select Case (True)
                Case Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z"
                    g.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + ax, yy - 6 + 2)
                    If Strings.Left(st, 1) = "m" Or Strings.Left(st, 1) = "w" Then
                        ax = ax + 22
                    Else
                        ax = ax + 15
                    End If
                    a = a + 1

                ' ~ and ^ draw a small 3 and a small 2 on the text row, while Ò and Ó draw the
                ' same digits 12 px higher, level with a fraction's numerator; each advances 12 px
                ' and one unit.
                Case Strings.Left(st, 1) = "~"
                    g.DrawString("3", fntt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + 12
                    a = a + 1

                ' Í, Ì, Ú and Ù draw (, ), { and } through zimg. The box is refilled white so the
                ' previous glyph does not show through, and the glyph is drawn at a small negative
                ' x to pull it toward the left edge. Opening marks advance 11 px and closing marks
                ' 12 (14 - 5 + 3).
                Case Strings.Left(st, 1) = "Í" '(
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("(", fnt, Brushes.Black, -7, 0)
                    g.DrawImage(zimg, xx + ax + 5, yy - 12, 50, 200)
                    ax = ax + 11
                    a = a + 1
                Case Strings.Left(st, 1) = "Ì" ')
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString(")", fnt, Brushes.Black, -4, 0)
                    g.DrawImage(zimg, xx + ax + 3, yy - 12, 50, 200)
                    ax = ax + 14 - 5 + 3
                    a = a + 1
                Case Strings.Left(st, 1) = "Ú" '{
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("{", fnt, Brushes.Black, -7, 0)
                    g.DrawImage(zimg, xx + ax + 5, yy - 12, 50, 200)
                    ax = ax + 11
                    a = a + 1
                Case Strings.Left(st, 1) = "Ù" '}
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("}", fnt, Brushes.Black, -4, 0)
                    g.DrawImage(zimg, xx + ax + 3, yy - 12, 50, 200)
                    ax = ax + 14 - 5 + 3
                    a = a + 1

                ' &text& draws a root sign followed by text with a line over it. Trace for &12& at
                ' ax = 0: sk = "12", the sign is drawn at xx + 3 and the text at xx + 19, ax
                ' becomes 2 * 16 + 24 = 56, and the overline runs from xx + 24 to xx + 56 at yy +
                ' 1, covering 16 px per character.
                Case Strings.Left(st, 1) = "&"
                    st = st.Remove(0, 1) & "   "
                    ' A missing closing & gives IndexOf -1, and Strings.Left then throws on the
                    ' negative length.
                    ix = st.IndexOf("&")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    ' Removing only sk leaves the closing & at the front for the Remove(0, 1)
                    ' after the Select; the sk.Length + 2 spaces make up for the characters this
                    ' one pass consumes.
                    st = st.Remove(0, ix) & sa
                    g.DrawString("√", fnt, Brushes.Black, xx + ax + 3, yy)
                    g.DrawString(sk, fnt, Brushes.Black, xx + ax + 22 - 3, yy)
                    ax = ax + sk.Length * 16 + 24
                    a = a + sk.Length + 1
                    g.DrawLine(pen1b, xx + ax - sk.Length * 16, yy + 1, xx + ax, yy + 1)

                ' @text@ draws the enclosed text as one string, advancing 16 px and one unit per
                ' character, with no extra marks.
                Case Strings.Left(st, 1) = "@"
                    st = st.Remove(0, 1) & "   "
                    ix = st.IndexOf("@")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    st = st.Remove(0, ix) & sa
                    g.DrawString(sk, fnt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + sk.Length * 16
                    a = a + sk.Length
                ' ¢text¢ draws the text the same way and adds an arc 24 px wide and 10 px high
                ' above it; its left edge sits 8 px before the text's midpoint (ax - sk.Length *
                ' 8), and the sweep from 185 to 355 degrees keeps only the upper half of the
                ' ellipse.
                Case Strings.Left(st, 1) = "¢"
                    st = st.Remove(0, 1) & "   "
                    ix = st.IndexOf("¢")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    st = st.Remove(0, ix) & sa
                    g.DrawString(sk, fnt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + sk.Length * 16
                    a = a + sk.Length
                    g.DrawArc(pen1b, xx + ax - sk.Length * 8 - 8, yy - 2, 24, 10, 185, 170)
                ' Æ draws + with - 10 px below it, in one 17 px column.
                Case Strings.Left(st, 1) = "Æ"
                    g.DrawString("+", fnt, Brushes.Black, xx + ax + 3, yy - 2)
                    g.DrawString("-", fnt, Brushes.Black, xx + ax + 3, yy + 8)
                    ax = ax + 17
                    a = a + 1
                Case Strings.Left(st, 1) = "^"
                    g.DrawString("2", fntt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + 12
                    a = a + 1

                Case Strings.Left(st, 1) = "Ò"
                    g.DrawString("2", fntt, Brushes.Black, xx + ax + 3, yy - 12)
                    ax = ax + 12
                    a = a + 1
                Case Strings.Left(st, 1) = "Ó"
                    g.DrawString("3", fntt, Brushes.Black, xx + ax + 3, yy - 12)
                    ax = ax + 12
                    a = a + 1

                ' #num/den# draws a fraction: sy is the text before /, sy1 the text before the
                ' closing #, the numerator row is yy - 12, the denominator row yy + 11 and the bar
                ' yy + 13. The padding added after each removal covers the characters this pass
                ' consumes, and st.Remove(0, ix) leaves the closing # for the Remove after the
                ' Select.
                Case Strings.Left(st, 1) = "#"

                    st = st.Remove(0, 1) & "  "
                    ix = st.IndexOf("/")

                    sy = Strings.Left(st, ix)
                    st = st.Remove(0, ix + 1) & "                   　  "

                    ix = st.IndexOf("#")
                    sy1 = Strings.Left(st, ix)
                    st = st.Remove(0, ix) & "                    　 "

                    ax = ax + 2
                    ' A numerator of 0 prints a single 0 with no bar and discards the denominator;
                    ' GoTo retr jumps to the label at the end of this Case, which leaves the
                    ' Select.
                    If sy = "0" Then
                        g.DrawString("0", fnt, Brushes.Black, xx + ax, yy)
                        ax = ax + 15
                        a = a + 1
                        GoTo retr
                    End If
                    ' A denominator of 1 prints the numerator inline on the text row, 15 px per
                    ' character.
                    If sy1 = "1" Then
                        g.DrawString(sy, fnt, Brushes.Black, xx + ax, yy)
                        ax = ax + sy.Length * 15
                        a = a + sy.Length
                        GoTo retr
                    End If
                    ' Both branches centre the shorter part over or under the longer one by
                    ' shifting it 7 px per character of difference, half the 14 px step per
                    ' numerator character.
                    If sy.Length < sy1.Length Then

                        ' Trace for #1/12#, relative to ax after its 2 px step: ib = 7 so the
                        ' numerator starts 7 px in, the denominator digits sit at xx + ax + 5 and
                        ' + 20, the bar runs from xx + ax + 5 to xx + ax + 44 (ix1 = 2 * 13 + 5 =
                        ' 31, plus 13), ax grows by 43 and a by 3.
                        ib = (sy1.Length - sy.Length) * 7
                        ix = xx + ax + 5
                        k1 = 0 : k2 = 0 : k3 = 0 : ka = 0 : k4 = 0
                        For k = 0 To sy.Length - 1
                            ' A root sign is drawn without the ib shift while the other numerator
                            ' characters get it; its overline starts at ix + 20, past the sign's
                            ' 17 px advance.
                            If sy.Substring(k, 1) = "√" Then
                                g.DrawString("√", fnt, Brushes.Black, ix, yy - 12)
                                k2 = ix + 15 + 5
                                ix = ix + 15 + 2
                                k1 = 6
                                ka = 2
                            ElseIf sy.Substring(k, 1) = "Æ" Then
                                g.DrawString("+", fnt, Brushes.Black, ix + ib, yy - 14)
                                g.DrawString("-", fnt, Brushes.Black, ix + ib, yy - 4)
                                ix = ix + 14
                            ElseIf sy.Substring(k, 1) = "^" Then
                                g.DrawString("2", fntt, Brushes.Black, ix + ib + 4, yy - 12)
                                ix = ix + 10
                            Else
                                If sy.Substring(k, 1) >= "a" And sy.Substring(k, 1) <= "z" Then
                                    g.DrawString(sy.Substring(k, 1), fntcc, Brushes.Black, ix + ib, yy - 12 - 5 + 2)
                                Else
                                    g.DrawString(sy.Substring(k, 1), fnt, Brushes.Black, ix + ib, yy - 12)
                                End If
                                ix = ix + 14
                            End If
                            ' After a root, every + or - moves k4 to 5 px past that sign's left
                            ' edge, so the last one wins and the overline stops there instead of
                            ' at the numerator's end.
                            If k1 = 6 Then
                                If sy.Substring(k, 1) = "+" Or sy.Substring(k, 1) = "-" Then
                                    k4 = ix + 5 - 14
                                End If
                            End If
                        Next
                        ' The root's overline runs 1 px below the numerator row, from k2 to k4
                        ' when a sign followed the root and to k3, 5 px past the numerator,
                        ' otherwise.
                        If k1 = 6 Then
                            k3 = ix + 5
                            If k3 > k4 And k4 > 0 Then
                                g.DrawLine(pen1b, k2, yy - 11, k4, yy - 11)
                            Else
                                g.DrawLine(pen1b, k2, yy - 11, k3, yy - 11)
                            End If
                        End If

                        For k = 0 To sy1.Length - 1
                            If sy1.Substring(k, 1) >= "a" And sy1.Substring(k, 1) <= "z" Then
                                g.DrawString(sy1.Substring(k, 1), fntcc, Brushes.Black, xx + ax + 5 + 15 * k, 23 + yy - 12 - 5 + 2)
                            Else
                                g.DrawString(sy1.Substring(k, 1), fnt, Brushes.Black, xx + ax + 5 + 15 * k, 23 + yy - 12)
                            End If
                        Next
                        ' In this branch the bar follows the longer denominator: from xx + ax + 5
                        ' it spans 13 px per denominator character plus 13.
                        ix1 = sy1.Length * 13 + 5
                        g.DrawLine(pen1b, xx + ax + 5, 25 + yy - 12, xx + ax + ix1 + 13, 25 + yy - 12) '↓
                        ax = ax + ix1 + 7 + 5
                        a = a + sy1.Length + 1

                    Else

                        ' Numerator at least as long as the denominator, including equal lengths
                        ' where ib is 0; here the denominator is shifted by ib + ka, so a root in
                        ' the numerator also nudges it 2 px right.
                        ib = (sy.Length - sy1.Length) * 7
                        ix = xx + ax + 5
                        k1 = 0 : k2 = 0 : k3 = 0 : ka = 0 : k4 = 0
                        For k = 0 To sy.Length - 1
                            If sy.Substring(k, 1) = "√" Then
                                g.DrawString("√", fnt, Brushes.Black, ix, yy - 12)
                                k2 = ix + 15 + 5
                                ix = ix + 15 + 2
                                k1 = 6
                                ka = 2
                            ElseIf sy.Substring(k, 1) = "Æ" Then
                                g.DrawString("+", fnt, Brushes.Black, ix, yy - 14)
                                g.DrawString("-", fnt, Brushes.Black, ix, yy - 4)
                                ix = ix + 14
                            ElseIf sy.Substring(k, 1) = "^" Then
                                g.DrawString("2", fntt, Brushes.Black, ix + 4, yy - 12)
                                ix = ix + 10
                            Else
                                If sy.Substring(k, 1) >= "a" And sy.Substring(k, 1) <= "z" Then
                                    g.DrawString(sy.Substring(k, 1), fntcc, Brushes.Black, ix, yy - 12 - 5 + 2)
                                Else
                                    g.DrawString(sy.Substring(k, 1), fnt, Brushes.Black, ix, yy - 12)
                                End If
                                ix = ix + 14
                            End If
                            If k1 = 6 Then
                                If sy.Substring(k, 1) = "+" Or sy.Substring(k, 1) = "-" Then
                                    k4 = ix + 5 - 14
                                End If
                            End If
                        Next

                        If k1 = 6 Then
                            k3 = ix + 5
                            If k3 > k4 And k4 > 0 Then
                                g.DrawLine(pen1b, k2, yy - 11, k4, yy - 11) '←
                            Else
                                g.DrawLine(pen1b, k2, yy - 11, k3, yy - 11) '←
                            End If
                        End If

                        For k = 0 To sy1.Length - 1
                            If sy1.Substring(k, 1) >= "a" And sy1.Substring(k, 1) <= "z" Then
                                g.DrawString(sy1.Substring(k, 1), fntcc, Brushes.Black, xx + ax + 5 + ib + ka + 15 * k, 23 + yy - 12 - 5 + 2)
                            Else
                                g.DrawString(sy1.Substring(k, 1), fnt, Brushes.Black, xx + ax + 5 + ib + ka + 15 * k, 23 + yy - 12)
                            End If
                        Next
                        ' Trace for #x+1/2#: sy = "x+1", sy1 = "2", ib = 14, ix1 = 3 * 14 + 5 =
                        ' 47, the bar ends at xx + ax + 54, ax grows by 54 and a by 4.
                        ix1 = sy.Length * 14 + 5
                        ' k1 lengthens both the bar and the advance by 6 px when the numerator
                        ' holds a root.
                        g.DrawLine(pen1b, xx + ax + 5, 25 + yy - 12, xx + ax + ix1 + 7 + k1, 25 + yy - 12) '↓
                        ax = ax + ix1 + 7 + 5 + k1 - 5
                        a = a + sy.Length + 1

                    End If
' retr sits at the end of the # case, so the early exits above skip only the general fraction
' drawing and still reach the wrap check.
retr:
                Case Else
                    ' Any other character is drawn in fnt: a half-width one advances 14 px and one
                    ' unit, a full-width one 28 px and two units, and ° in the full-width branch
                    ' advances only 12 px but still counts two.
                    g.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + ax, yy)
                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                        ax = ax + 14
                        a = a + 1
                    Else
                        If Strings.Left(st, 1) = "°" Then
                            ax = ax + 12
                        Else
                            ax = ax + 28
                        End If
                        a = a + 2
                    End If

            End Select

            ' Wrap test: with su = 20 a line ends once a reaches 40 units or ax passes 540 px,
            ' whichever comes first.
            If a >= su * 2 Or ax > 27 * su Then
                ' Mid(st, 2, 1) is the character after the one just drawn; a following 。，,｡ is
                ' drawn at the end of this line and dropped, so a new line never starts with one.
                ' The appended space keeps st as long as the remaining passes expect.
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + ax, yy)
                    st = st + " " : st = st.Remove(0, 1)
                End If
                a = 0
                yy = yy + iy : ax = 0
            End If

            ' Drops the character handled in this pass; after a marker segment this is the closing
            ' marker left at the front.
            st = st.Remove(0, 1)

        Next
        ' Only the scratch bitmap is disposed; g and img are fields and stay alive for the next
        ' call.
        zg.Dispose() : zimg.Dispose()

    End Sub

    ''' <summary>
    ''' Same layout rules, markers and wrap test as gyou2, character for character, but every glyph
    ''' goes to img3 through g3; a change to the markup has to be made in both methods to keep them
    ''' in step.
    ''' </summary>
    Public Sub gyou23(xx As Integer, yy As Integer, st As String, su As Integer)
        Dim ix As Integer, ix1 As Integer, k As Integer, i As Integer, ib As Integer, sy As String, sk As String, sa As String
        Dim sy1 As String

        'イメージコンポーネントを出力する
        Dim zimg As New Bitmap(50, 100)
        Dim zg As Graphics = Graphics.FromImage(zimg)

        Dim iy As Integer = 40
        yy = 12 + yy
        Dim a As Integer
        Dim ax As Integer = 0
        Dim k1 As Integer, k2 As Integer, k3 As Integer, k4 As Integer, ka As Integer

        For i = 1 To st.Length

            Select Case (True)
                Case Strings.Left(st, 1) >= "a" And Strings.Left(st, 1) <= "z"
                    g3.DrawString(Strings.Left(st, 1), fntcc, Brushes.Black, xx + ax, yy - 6 + 2)
                    If Strings.Left(st, 1) = "m" Or Strings.Left(st, 1) = "w" Then
                        ax = ax + 22
                    Else
                        ax = ax + 15
                    End If
                    a = a + 1

                Case Strings.Left(st, 1) = "~"
                    g3.DrawString("3", fntt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + 12
                    a = a + 1

                Case Strings.Left(st, 1) = "Í" '(
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("(", fnt, Brushes.Black, -7, 0)
                    g3.DrawImage(zimg, xx + ax + 5, yy - 12, 50, 200)
                    ax = ax + 11
                    a = a + 1
                Case Strings.Left(st, 1) = "Ì" ')
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString(")", fnt, Brushes.Black, -4, 0)
                    g3.DrawImage(zimg, xx + ax + 3, yy - 12, 50, 200)
                    ax = ax + 14 - 5 + 3
                    a = a + 1
                Case Strings.Left(st, 1) = "Ú" '{
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("{", fnt, Brushes.Black, -7, 0)
                    g3.DrawImage(zimg, xx + ax + 5, yy - 12, 50, 200)
                    ax = ax + 11
                    a = a + 1
                Case Strings.Left(st, 1) = "Ù" '}
                    zg.FillRectangle(Brushes.White, 0, 0, 50, 100)
                    zg.DrawString("}", fnt, Brushes.Black, -4, 0)
                    g3.DrawImage(zimg, xx + ax + 3, yy - 12, 50, 200)
                    ax = ax + 14 - 5 + 3
                    a = a + 1

                Case Strings.Left(st, 1) = "&"
                    st = st.Remove(0, 1) & "   "
                    ix = st.IndexOf("&")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    st = st.Remove(0, ix) & sa
                    g3.DrawString("√", fnt, Brushes.Black, xx + ax + 3, yy)
                    g3.DrawString(sk, fnt, Brushes.Black, xx + ax + 22 - 3, yy)
                    ax = ax + sk.Length * 16 + 24
                    a = a + sk.Length + 1
                    g3.DrawLine(pen1b, xx + ax - sk.Length * 16, yy + 1, xx + ax, yy + 1)

                Case Strings.Left(st, 1) = "@"
                    st = st.Remove(0, 1) & "   "
                    ix = st.IndexOf("@")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    st = st.Remove(0, ix) & sa
                    g3.DrawString(sk, fnt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + sk.Length * 16
                    a = a + sk.Length
                Case Strings.Left(st, 1) = "¢"
                    st = st.Remove(0, 1) & "   "
                    ix = st.IndexOf("¢")
                    sk = Strings.Left(st, ix)
                    sa = ""
                    For k = 1 To sk.Length + 2
                        sa = sa & " "
                    Next
                    st = st.Remove(0, ix) & sa
                    g3.DrawString(sk, fnt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + sk.Length * 16
                    a = a + sk.Length
                    g3.DrawArc(pen1b, xx + ax - sk.Length * 8 - 8, yy - 2, 24, 10, 185, 170)
                Case Strings.Left(st, 1) = "Æ"
                    g3.DrawString("+", fnt, Brushes.Black, xx + ax + 3, yy - 2)
                    g3.DrawString("-", fnt, Brushes.Black, xx + ax + 3, yy + 8)
                    ax = ax + 17
                    a = a + 1
                Case Strings.Left(st, 1) = "^"
                    g3.DrawString("2", fntt, Brushes.Black, xx + ax + 3, yy)
                    ax = ax + 12
                    a = a + 1

                Case Strings.Left(st, 1) = "Ò"
                    g3.DrawString("2", fntt, Brushes.Black, xx + ax + 3, yy - 12)
                    ax = ax + 12
                    a = a + 1
                Case Strings.Left(st, 1) = "Ó"
                    g3.DrawString("3", fntt, Brushes.Black, xx + ax + 3, yy - 12)
                    ax = ax + 12
                    a = a + 1

                ' For peji's call (yy = 10, so 22 after the + 12) a fraction's numerator row is y
                ' 10, its denominator row y 33 and its bar y 35, all inside the 100 rows peji
                ' copies.
                Case Strings.Left(st, 1) = "#"

                    st = st.Remove(0, 1) & "  "
                    ix = st.IndexOf("/")

                    sy = Strings.Left(st, ix)
                    st = st.Remove(0, ix + 1) & "                   　  "

                    ix = st.IndexOf("#")
                    sy1 = Strings.Left(st, ix)
                    st = st.Remove(0, ix) & "                    　 "

                    ax = ax + 2
                    If sy = "0" Then
                        g3.DrawString("0", fnt, Brushes.Black, xx + ax, yy)
                        ax = ax + 15
                        a = a + 1
                        GoTo retr
                    End If
                    If sy1 = "1" Then
                        g3.DrawString(sy, fnt, Brushes.Black, xx + ax, yy)
                        ax = ax + sy.Length * 15
                        a = a + sy.Length
                        GoTo retr
                    End If
                    If sy.Length < sy1.Length Then

                        ib = (sy1.Length - sy.Length) * 7
                        ix = xx + ax + 5
                        k1 = 0 : k2 = 0 : k3 = 0 : ka = 0 : k4 = 0
                        For k = 0 To sy.Length - 1
                            If sy.Substring(k, 1) = "√" Then
                                g3.DrawString("√", fnt, Brushes.Black, ix, yy - 12)
                                k2 = ix + 15 + 5
                                ix = ix + 15 + 2
                                k1 = 6
                                ka = 2
                            ElseIf sy.Substring(k, 1) = "Æ" Then
                                g3.DrawString("+", fnt, Brushes.Black, ix + ib, yy - 14)
                                g3.DrawString("-", fnt, Brushes.Black, ix + ib, yy - 4)
                                ix = ix + 14
                            ElseIf sy.Substring(k, 1) = "^" Then
                                g3.DrawString("2", fntt, Brushes.Black, ix + ib + 4, yy - 12)
                                ix = ix + 10
                            Else
                                If sy.Substring(k, 1) >= "a" And sy.Substring(k, 1) <= "z" Then
                                    g3.DrawString(sy.Substring(k, 1), fntcc, Brushes.Black, ix + ib, yy - 12 - 5 + 2)
                                Else
                                    g3.DrawString(sy.Substring(k, 1), fnt, Brushes.Black, ix + ib, yy - 12)
                                End If
                                ix = ix + 14
                            End If
                            If k1 = 6 Then
                                If sy.Substring(k, 1) = "+" Or sy.Substring(k, 1) = "-" Then
                                    k4 = ix + 5 - 14
                                End If
                            End If
                        Next
                        If k1 = 6 Then
                            k3 = ix + 5
                            If k3 > k4 And k4 > 0 Then
                                g3.DrawLine(pen1b, k2, yy - 11, k4, yy - 11)
                            Else
                                g3.DrawLine(pen1b, k2, yy - 11, k3, yy - 11)
                            End If
                        End If

                        For k = 0 To sy1.Length - 1
                            If sy1.Substring(k, 1) >= "a" And sy1.Substring(k, 1) <= "z" Then
                                g3.DrawString(sy1.Substring(k, 1), fntcc, Brushes.Black, xx + ax + 5 + 15 * k, 23 + yy - 12 - 5 + 2)
                            Else
                                g3.DrawString(sy1.Substring(k, 1), fnt, Brushes.Black, xx + ax + 5 + 15 * k, 23 + yy - 12)
                            End If
                        Next
                        ix1 = sy1.Length * 13 + 5
                        g3.DrawLine(pen1b, xx + ax + 5, 25 + yy - 12, xx + ax + ix1 + 13, 25 + yy - 12) '↓
                        ax = ax + ix1 + 7 + 5
                        a = a + sy1.Length + 1

                    Else

                        ib = (sy.Length - sy1.Length) * 7
                        ix = xx + ax + 5
                        k1 = 0 : k2 = 0 : k3 = 0 : ka = 0 : k4 = 0
                        For k = 0 To sy.Length - 1
                            If sy.Substring(k, 1) = "√" Then
                                g3.DrawString("√", fnt, Brushes.Black, ix, yy - 12)
                                k2 = ix + 15 + 5
                                ix = ix + 15 + 2
                                k1 = 6
                                ka = 2
                            ElseIf sy.Substring(k, 1) = "Æ" Then
                                g3.DrawString("+", fnt, Brushes.Black, ix, yy - 14)
                                g3.DrawString("-", fnt, Brushes.Black, ix, yy - 4)
                                ix = ix + 14
                            ElseIf sy.Substring(k, 1) = "^" Then
                                g3.DrawString("2", fntt, Brushes.Black, ix + 4, yy - 12)
                                ix = ix + 10
                            Else
                                If sy.Substring(k, 1) >= "a" And sy.Substring(k, 1) <= "z" Then
                                    g3.DrawString(sy.Substring(k, 1), fntcc, Brushes.Black, ix, yy - 12 - 5 + 2)
                                Else
                                    g3.DrawString(sy.Substring(k, 1), fnt, Brushes.Black, ix, yy - 12)
                                End If
                                ix = ix + 14
                            End If
                            If k1 = 6 Then
                                If sy.Substring(k, 1) = "+" Or sy.Substring(k, 1) = "-" Then
                                    k4 = ix + 5 - 14
                                End If
                            End If
                        Next

                        If k1 = 6 Then
                            k3 = ix + 5
                            If k3 > k4 And k4 > 0 Then
                                g3.DrawLine(pen1b, k2, yy - 11, k4, yy - 11) '←
                            Else
                                g3.DrawLine(pen1b, k2, yy - 11, k3, yy - 11) '←
                            End If

                        End If

                        For k = 0 To sy1.Length - 1
                            If sy1.Substring(k, 1) >= "a" And sy1.Substring(k, 1) <= "z" Then
                                g3.DrawString(sy1.Substring(k, 1), fntcc, Brushes.Black, xx + ax + 5 + ib + ka + 15 * k, 23 + yy - 12 - 5 + 2)
                            Else
                                g3.DrawString(sy1.Substring(k, 1), fnt, Brushes.Black, xx + ax + 5 + ib + ka + 15 * k, 23 + yy - 12)
                            End If
                        Next
                        ix1 = sy.Length * 14 + 5
                        g3.DrawLine(pen1b, xx + ax + 5, 25 + yy - 12, xx + ax + ix1 + 7 + k1, 25 + yy - 12) '↓
                        ax = ax + ix1 + 7 + 5 + k1 - 5
                        a = a + sy.Length + 1

                    End If
retr:
                Case Else
                    g3.DrawString(Strings.Left(st, 1), fnt, Brushes.Black, xx + ax, yy)
                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                        ax = ax + 14
                        a = a + 1
                    Else
                        If Strings.Left(st, 1) = "°" Then
                            ax = ax + 12
                        Else
                            ax = ax + 28
                        End If
                        a = a + 2
                    End If

            End Select

            If a >= su * 2 Or ax > 27 * su Then
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g3.DrawString(Mid(st, 2, 1), fnt, Brushes.Black, xx + ax, yy)
                    st = st + " " : st = st.Remove(0, 1)
                End If
                a = 0
                yy = yy + iy : ax = 0
            End If

            st = st.Remove(0, 1)

        Next
        ' img3 is kept as drawn; peji copies from it right after this call returns.
        zg.Dispose() : zimg.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a page onto canvas through gc and returns a copy of it: the title at the top, then
    ''' texts(1) to texts(30) in two columns of fifteen, each after its number (1) to (30), drawn
    ''' through gyou23 into img3 and copied. 太字 (RadioButton1) draws in fntn what gyou23 and the
    ''' title draw in fnt.
    ''' </summary>
    Public Function peji(texts() As String, title As String) As Bitmap
        ' The previous font is kept in fnt0 so the field can be restored after the loop; while
        ' RadioButton1 is checked, gyou23 picks up fntn through the shared field without any
        ' parameter.
        Dim fnt0 As Font = fnt
        If RadioButton1.Checked Then fnt = fntn
        ' Clearing canvas first means nothing from a previous page survives; the title sits at
        ' (60, 40), above the first item row at y 150.
        gc.Clear(Color.White)
        gc.DrawString(title, fnt, Brushes.Black, 60, 40)
        For n As Integer = 1 To 30
            ' img3 is cleared for every item because gyou23 only draws on top of it.
            g3.Clear(Color.White)
            ' Each item is prefixed with its number, e.g. n = 7 gives "(7)" & texts(7); texts must
            ' therefore have elements up to index 30, and texts(0) is never read.
            gyou23(0, 10, "(" & n & ")" & texts(n), 20)
            ' Items 1 to 15 fill the left column and 16 to 30 the right: n = 16 gives column (16 -
            ' 1) \ 15 = 1 and row 15 Mod 15 = 0, so it lands at (680, 150), and n = 30 lands at
            ' (680, 1802). The 300x100 source region is copied at unchanged size.
            gc.DrawImage(img3, New Rectangle(60 + ((n - 1) \ 15) * 620, 150 + ((n - 1) Mod 15) * 118, 300, 100), New Rectangle(0, 0, 300, 100), GraphicsUnit.Pixel)
        Next
        fnt = fnt0
        ' New Bitmap(canvas) hands the caller a separate bitmap, so the next peji call can redraw
        ' canvas without changing pages already returned.
        Return New Bitmap(canvas)
    End Function
    '*------------------------------------------------
    '*問題群を作る
    '*------------------------------------------------
    Public Sub mon1()
        ' Fills mondai and monkotas for the thirty slots: slot i reads the code in ComboBox i,
        ' asks kensaku for a problem and answer, and asks again while the problem text matches one
        ' already stored.
        Dim i%, j%
        Dim hanpuku As Boolean
        ' kota11, kota22 and za hide the fields of the same names, which stay untouched here.
        Dim kami$ = "", kota11$, kota22$
        Dim za(2) As String
        kami = ""
        monnum = 30

        ' Blanking mondai first keeps problems from an earlier run from counting as repeats.
        For i = 1 To monnum
            mondai(i) = ""
        Next

        ' j advances in step with i, so each slot's result is stored at index i.
        j = 0
        For i = 1 To monnum
            j = j + 1
            Do
                kota22 = ""
                kota11 = ""
                hanpuku = False
                ' Each Case reads only its own ComboBox; all thirty then make the same kensaku
                ' call and copy element 0 to kota11 and element 1 to kota22.
                Select Case i
                    Case 1
                        kami = ComboBox1.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 2
                        kami = ComboBox2.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 3
                        kami = ComboBox3.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 4
                        kami = ComboBox4.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 5
                        kami = ComboBox5.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 6
                        kami = ComboBox6.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 7
                        kami = ComboBox7.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 8
                        kami = ComboBox8.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 9
                        kami = ComboBox9.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 10
                        kami = ComboBox10.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 11
                        kami = ComboBox11.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 12
                        kami = ComboBox12.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 13
                        kami = ComboBox13.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 14
                        kami = ComboBox14.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 15
                        kami = ComboBox15.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 16
                        kami = ComboBox16.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 17
                        kami = ComboBox17.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 18
                        kami = ComboBox18.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 19
                        kami = ComboBox19.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 20
                        kami = ComboBox20.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 21
                        kami = ComboBox21.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 22
                        kami = ComboBox22.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 23
                        kami = ComboBox23.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 24
                        kami = ComboBox24.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 25
                        kami = ComboBox25.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 26
                        kami = ComboBox26.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 27
                        kami = ComboBox27.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 28
                        kami = ComboBox28.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 29
                        kami = ComboBox29.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                    Case 30
                        kami = ComboBox30.Text
                        za = kensaku(kami)
                        kota11 = za(0)
                        kota22 = za(1)
                End Select

                ' The repeat test compares the new problem with mondai(1) to mondai(29); a match
                ' sets hanpuku and the Do loop calls kensaku again for the same slot.
                For k As Integer = 1 To monnum - 1
                    If kota11 = mondai(k) Then hanpuku = True
                Next
            Loop Until hanpuku = False
            ' Only the accepted problem and its answer are stored; rejected attempts are
            ' discarded.
            mondai(j) = kota11
            monkotas(j) = kota22
        Next
    End Sub

    ''' <summary>
    ''' kensaku maps a type code A1 to A7, in either case, to the matching Form11 generator. It
    ''' returns the problem in element 0 and the answer in element 1. Any other code returns two
    ''' empty strings.
    ''' </summary>
    Public Function kensaku(st As String) As String()
        Dim kotta(2) As String, kota1$, kota2$
        kota1 = "" : kota2 = ""
        Select Case UCase(st)
            Case "A1"
                ' Each generator is called first and its result is read afterwards from Form11.dai
                ' and Form11.kota, so both must be copied before the next generator call replaces
                ' them.
                Form11.Nijiequ11()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A2"
                Form11.Nijiequ12()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A3"
                Form11.Nijiequ13()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A4"
                Form11.Nijiequ14()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A5"
                Form11.Nijiequ15()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A6"
                Form11.Nijiequ16()
                kota1 = Form11.dai : kota2 = Form11.kota
            Case "A7"
                Form11.Nijiequ17()
                kota1 = Form11.dai : kota2 = Form11.kota
        End Select
        kotta(0) = kota1
        kotta(1) = kota2
        Return kotta
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' Each slot must hold text matching an item of its list, since FindStringExact returns -1
        ' otherwise; the first failing slot is reported by its number and nothing is generated.
        If ComboBox1.FindStringExact(ComboBox1.Text) = -1 Then MessageBox.Show("(1)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox2.FindStringExact(ComboBox2.Text) = -1 Then MessageBox.Show("(2)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox3.FindStringExact(ComboBox3.Text) = -1 Then MessageBox.Show("(3)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox4.FindStringExact(ComboBox4.Text) = -1 Then MessageBox.Show("(4)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox5.FindStringExact(ComboBox5.Text) = -1 Then MessageBox.Show("(5)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox6.FindStringExact(ComboBox6.Text) = -1 Then MessageBox.Show("(6)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox7.FindStringExact(ComboBox7.Text) = -1 Then MessageBox.Show("(7)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox8.FindStringExact(ComboBox8.Text) = -1 Then MessageBox.Show("(8)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox9.FindStringExact(ComboBox9.Text) = -1 Then MessageBox.Show("(9)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox10.FindStringExact(ComboBox10.Text) = -1 Then MessageBox.Show("(10)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox11.FindStringExact(ComboBox11.Text) = -1 Then MessageBox.Show("(11)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox12.FindStringExact(ComboBox12.Text) = -1 Then MessageBox.Show("(12)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox13.FindStringExact(ComboBox13.Text) = -1 Then MessageBox.Show("(13)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox14.FindStringExact(ComboBox14.Text) = -1 Then MessageBox.Show("(14)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox15.FindStringExact(ComboBox15.Text) = -1 Then MessageBox.Show("(15)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox16.FindStringExact(ComboBox16.Text) = -1 Then MessageBox.Show("(16)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox17.FindStringExact(ComboBox17.Text) = -1 Then MessageBox.Show("(17)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox18.FindStringExact(ComboBox18.Text) = -1 Then MessageBox.Show("(18)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox19.FindStringExact(ComboBox19.Text) = -1 Then MessageBox.Show("(19)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox20.FindStringExact(ComboBox20.Text) = -1 Then MessageBox.Show("(20)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox21.FindStringExact(ComboBox21.Text) = -1 Then MessageBox.Show("(21)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox22.FindStringExact(ComboBox22.Text) = -1 Then MessageBox.Show("(22)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox23.FindStringExact(ComboBox23.Text) = -1 Then MessageBox.Show("(23)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox24.FindStringExact(ComboBox24.Text) = -1 Then MessageBox.Show("(24)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox25.FindStringExact(ComboBox25.Text) = -1 Then MessageBox.Show("(25)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox26.FindStringExact(ComboBox26.Text) = -1 Then MessageBox.Show("(26)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox27.FindStringExact(ComboBox27.Text) = -1 Then MessageBox.Show("(27)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox28.FindStringExact(ComboBox28.Text) = -1 Then MessageBox.Show("(28)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox29.FindStringExact(ComboBox29.Text) = -1 Then MessageBox.Show("(29)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub
        If ComboBox30.FindStringExact(ComboBox30.Text) = -1 Then MessageBox.Show("(30)の入力値がありません。" & vbCr & vbCr & "コンボボックスから選んで下さい") : Exit Sub

        Call mon1()
        ' Closing Form16 and Form17 before Show makes their default instances be created afresh,
        ' so each press opens new forms after mon1 has refilled mondai and monkotas.
        Form16.Close()
        Form16.Show()
        Form17.Close()
        Form17.Show()

    End Sub

    Private Sub Form15_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Form16.Close()
        Form17.Close()
    End Sub

    ''' <summary>
    ''' Buttons 2 to 7 copy one group choice into five slots each: ComboBox31 feeds slots 1 to 5,
    ''' ComboBox32 slots 6 to 10, and so on up to ComboBox36 feeding 26 to 30. Only Text is set, so
    ''' a typed value is copied as typed and checked later by Button1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim nub As String
        nub = ComboBox31.Text
        ComboBox1.Text = nub
        ComboBox2.Text = nub
        ComboBox3.Text = nub
        ComboBox4.Text = nub
        ComboBox5.Text = nub
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim nub As String
        nub = ComboBox32.Text
        ComboBox6.Text = nub
        ComboBox7.Text = nub
        ComboBox8.Text = nub
        ComboBox9.Text = nub
        ComboBox10.Text = nub
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim nub As String
        nub = ComboBox33.Text
        ComboBox11.Text = nub
        ComboBox12.Text = nub
        ComboBox13.Text = nub
        ComboBox14.Text = nub
        ComboBox15.Text = nub
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim nub As String
        nub = ComboBox34.Text
        ComboBox16.Text = nub
        ComboBox17.Text = nub
        ComboBox18.Text = nub
        ComboBox19.Text = nub
        ComboBox20.Text = nub
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim nub As String
        nub = ComboBox35.Text
        ComboBox21.Text = nub
        ComboBox22.Text = nub
        ComboBox23.Text = nub
        ComboBox24.Text = nub
        ComboBox25.Text = nub
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim nub As String
        nub = ComboBox36.Text
        ComboBox26.Text = nub
        ComboBox27.Text = nub
        ComboBox28.Text = nub
        ComboBox29.Text = nub
        ComboBox30.Text = nub
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Saves the thirty slot codes as a single Shift_JIS line, each followed by a comma and
        ' with no line break, e.g. A1,A1,A2,…,A7, which is the layout Button9 splits back apart.
        Dim writer As StreamWriter = Nothing
        Dim dirName As String
        ' The folder path is resolved against the process's current directory, so it follows any
        ' change of the working directory.
        dirName = Path.GetFullPath(".\dataNE11\")

        If System.IO.Directory.Exists(dirName) Then

        Else
            MessageBox.Show("フォルダー[" + dirName + "]は存在しませんので，作成します。") '存在確認
            System.IO.Directory.CreateDirectory(dirName)
        End If

        ' The folder is created before the name check, so it exists even when nothing is saved.
        If ComboBox37.Text = "" Then MessageBox.Show("ファイル名がありません。") : Exit Sub

        Try
            ' False overwrites an existing file of that name; the name is appended to the folder
            ' path as typed.
            writer = New StreamWriter(dirName + ComboBox37.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
            writer.Write(ComboBox1.Text + ",")
            writer.Write(ComboBox2.Text + ",")
            writer.Write(ComboBox3.Text + ",")
            writer.Write(ComboBox4.Text + ",")
            writer.Write(ComboBox5.Text + ",")
            writer.Write(ComboBox6.Text + ",")
            writer.Write(ComboBox7.Text + ",")
            writer.Write(ComboBox8.Text + ",")
            writer.Write(ComboBox9.Text + ",")
            writer.Write(ComboBox10.Text + ",")
            writer.Write(ComboBox11.Text + ",")
            writer.Write(ComboBox12.Text + ",")
            writer.Write(ComboBox13.Text + ",")
            writer.Write(ComboBox14.Text + ",")
            writer.Write(ComboBox15.Text + ",")
            writer.Write(ComboBox16.Text + ",")
            writer.Write(ComboBox17.Text + ",")
            writer.Write(ComboBox18.Text + ",")
            writer.Write(ComboBox19.Text + ",")
            writer.Write(ComboBox20.Text + ",")
            writer.Write(ComboBox21.Text + ",")
            writer.Write(ComboBox22.Text + ",")
            writer.Write(ComboBox23.Text + ",")
            writer.Write(ComboBox24.Text + ",")
            writer.Write(ComboBox25.Text + ",")
            writer.Write(ComboBox26.Text + ",")
            writer.Write(ComboBox27.Text + ",")
            writer.Write(ComboBox28.Text + ",")
            writer.Write(ComboBox29.Text + ",")
            writer.Write(ComboBox30.Text + ",")

        Catch e1 As Exception
            ' Any failure while opening or writing, such as an invalid file name, is shown here,
            ' and the Finally still closes the writer if it was opened.
            MessageBox.Show(e1.Message, "保存できませんでした。")

        Finally
            If Not writer Is Nothing Then
                writer.Close()
                writer.Dispose()
            End If
        End Try
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Restores the slots from the first line of the chosen file, field i going to ComboBox i +
        ' 1.
        Dim reader As StreamReader = Nothing
        Dim filename1 As String
        filename1 = Path.GetFullPath(".\dataNE11\")

        If ComboBox38.Text = "" Then MessageBox.Show("ファイル名が選択されていません。") : Exit Sub
        ' The selected name is appended as typed; a missing file makes the StreamReader
        ' constructor throw, which the Catch reports.
        filename1 = filename1 & ComboBox38.Text

        Try

            reader = New StreamReader(filename1, System.Text.Encoding.GetEncoding("shift_jis"))
            ' An empty file makes ReadLine return Nothing and Split then throws, which the Catch
            ' also reports.
            Dim str As String = reader.ReadLine
            ' A file written by Button8 splits into 31 parts, the last one empty after the
            ' trailing comma, so indices 0 to 29 are all present; a shorter line throws at the
            ' first missing index, after the earlier slots have already been set.
            Dim startSplit() As String = str.Split(","c)
            ComboBox1.Text = startSplit(0)
            ComboBox2.Text = startSplit(1)
            ComboBox3.Text = startSplit(2)
            ComboBox4.Text = startSplit(3)
            ComboBox5.Text = startSplit(4)
            ComboBox6.Text = startSplit(5)
            ComboBox7.Text = startSplit(6)
            ComboBox8.Text = startSplit(7)
            ComboBox9.Text = startSplit(8)
            ComboBox10.Text = startSplit(9)
            ComboBox11.Text = startSplit(10)
            ComboBox12.Text = startSplit(11)
            ComboBox13.Text = startSplit(12)
            ComboBox14.Text = startSplit(13)
            ComboBox15.Text = startSplit(14)
            ComboBox16.Text = startSplit(15)
            ComboBox17.Text = startSplit(16)
            ComboBox18.Text = startSplit(17)
            ComboBox19.Text = startSplit(18)
            ComboBox20.Text = startSplit(19)
            ComboBox21.Text = startSplit(20)
            ComboBox22.Text = startSplit(21)
            ComboBox23.Text = startSplit(22)
            ComboBox24.Text = startSplit(23)
            ComboBox25.Text = startSplit(24)
            ComboBox26.Text = startSplit(25)
            ComboBox27.Text = startSplit(26)
            ComboBox28.Text = startSplit(27)
            ComboBox29.Text = startSplit(28)
            ComboBox30.Text = startSplit(29)
        Catch e1 As Exception
            MessageBox.Show(e1.Message, "呼込できませんでした。")

        Finally
            If Not reader Is Nothing Then
                reader.Close()
                reader.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each mouse move over this box rescans dataNE11, creating it first if needed, and rebuilds
    ''' both file lists from the names it holds.
    ''' </summary>
    Private Sub ComboBox37_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBox37.MouseMove
        Dim dirName As String
        dirName = Path.GetFullPath(".\dataNE11\")

        If System.IO.Directory.Exists(dirName) Then

        Else
            MessageBox.Show("フォルダー[" + dirName + "]は存在しませんので，作成します。") '存在確認
            System.IO.Directory.CreateDirectory(dirName)
        End If
        ' Both lists are cleared first so a rescan does not add the same names twice.
        ComboBox37.Items.Clear()
        ComboBox38.Items.Clear()
        Dim files As String() = System.IO.Directory.GetFiles(dirName)
        Dim file As String
        For Each file In files
            Me.ComboBox37.Items.Add(System.IO.Path.GetFileName(file))
        Next

        Dim files1 As String() = System.IO.Directory.GetFiles(dirName)
        For Each file In files1
            Me.ComboBox38.Items.Add(System.IO.Path.GetFileName(file))
        Next
    End Sub

    ''' <summary>
    ''' Same steps as ComboBox37_MouseMove, so hovering over either box refreshes both lists.
    ''' </summary>
    Private Sub ComboBox38_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBox38.MouseMove
        Dim dirName As String
        dirName = Path.GetFullPath(".\dataNE11\")

        If System.IO.Directory.Exists(dirName) Then

        Else
            MessageBox.Show("フォルダー[" + dirName + "]は存在しませんので，作成します。") '存在確認
            System.IO.Directory.CreateDirectory(dirName)
        End If
        ComboBox37.Items.Clear()
        ComboBox38.Items.Clear()
        Dim files As String() = System.IO.Directory.GetFiles(dirName)
        Dim file As String
        For Each file In files
            Me.ComboBox37.Items.Add(System.IO.Path.GetFileName(file))
        Next

        Dim files1 As String() = System.IO.Directory.GetFiles(dirName)
        For Each file In files1
            Me.ComboBox38.Items.Add(System.IO.Path.GetFileName(file))
        Next
    End Sub

    Private Sub Form15_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clearing before AddRange lets the form load again without doubling the entries; the 30
        ' slot boxes and the 6 group boxes all get the same seven codes.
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

        ' New String(6) has seven elements, indices 0 to 6, matching the seven codes kensaku
        ' recognises.
        Dim strMonk As String() = New String(6) {"A1", "A2", "A3", "A4", "A5", "A6", "A7"}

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
