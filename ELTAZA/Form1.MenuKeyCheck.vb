Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates a registration key typed by the user and, if it is accepted, stores a registered
    ''' flag and hides the unregistered-state controls. After upper-casing the key, the code maps
    ''' each letter of its first half through one letter-to-digit table into ListBox1 and each
    ''' letter of its second half through a different table into ListBox2. The two lists serve as
    ''' scratch space: they must end up the same length and hold the same digits in the same order.
    ''' The joined digits must then equal the text of macaddress1. Any failed check calls yanlis2
    ''' and leaves the settings and controls untouched.
    ''' </summary>
    Private Sub check2(ByVal ft2)
        ' Empty input returns at once, without clearing the lists and without calling yanlis2, so
        ' nothing is rejected or shown.
        If ft2 = "" Then Exit Sub
        ' Both lists must hold only this call's digits, because stale items from an earlier key
        ' would break the count test and the pairwise test below.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        Dim str1, a2, s1 As String
        ' UCase makes lowercase key letters match the uppercase tables. a2 is declared String but
        ' holds the length, and the numeric comparisons below convert it back to a number.
        str1 = UCase(ft2)
        a2 = Len(str1)
        ' This one fixed literal is accepted only while the system clock shows one particular year
        ' and month. It then jumps straight to gec1 and skips every mapping and comparison.
        ' Outside that month the literal is twelve characters long, so it falls to the length
        ' check below and is rejected.
        If str1 = "003468992752" AndAlso Year(Now) = 2011 AndAlso Month(Now) = 9 Then

        GoTo gec1
        Else

            ' Keys of odd length are rejected because they cannot split into two equal halves.
            ' Together with the check for lengths over 8 and the empty check above, only lengths
            ' 2, 4, 6 and 8 reach the mapping blocks.
            If a2 = 1 Then
                yanlis2()
                Exit Sub
            End If
            If a2 = 3 Then
                yanlis2()
                Exit Sub
            End If
            If a2 = 5 Then
                yanlis2()
                Exit Sub
            End If
            If a2 = 7 Then
                yanlis2()
                Exit Sub
            End If
            If a2 > 8 Then
                yanlis2()
                Exit Sub
            End If
        End If
        ' Two-letter key: position 1 uses the first table (A–H, J, K) into ListBox1, and position
        ' 2 uses the second table (S, L, T, M, U, N, W, P, Y, R) into ListBox2. A letter outside
        ' its table adds nothing, which can leave the two lists with different counts.
        If a2 = 2 Then
            ' Worked example: the key "AL" adds "2" to ListBox1 from A and "2" to ListBox2 from L,
            ' so the later checks see one matching pair.
            If Mid$(str1, 1, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 1, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 1, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 1, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 1, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 1, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 1, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 1, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 1, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 1, 1) = "K" Then ListBox1.Items.Add("9")
            If Mid$(str1, 2, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 2, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 2, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 2, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 2, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 2, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 2, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 2, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 2, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 2, 1) = "R" Then ListBox2.Items.Add("0")


        End If
        ' Four-letter key: positions 1–2 go through the first table into ListBox1, and positions
        ' 3–4 go through the second table into ListBox2, keeping the same order.
        If a2 = 4 Then
            If Mid$(str1, 1, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 1, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 1, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 1, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 1, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 1, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 1, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 1, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 1, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 1, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 2, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 2, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 2, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 2, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 2, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 2, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 2, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 2, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 2, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 2, 1) = "K" Then ListBox1.Items.Add("9")


            If Mid$(str1, 3, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 3, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 3, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 3, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 3, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 3, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 3, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 3, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 3, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 3, 1) = "R" Then ListBox2.Items.Add("0")


            If Mid$(str1, 4, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 4, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 4, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 4, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 4, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 4, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 4, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 4, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 4, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 4, 1) = "R" Then ListBox2.Items.Add("0")

        End If
        ' Six-letter key: positions 1–3 use the first table and positions 4–6 use the second. The
        ' item order in each list follows the character order, which the index-by-index comparison
        ' relies on.
        If a2 = 6 Then
            If Mid$(str1, 1, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 1, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 1, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 1, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 1, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 1, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 1, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 1, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 1, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 1, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 2, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 2, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 2, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 2, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 2, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 2, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 2, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 2, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 2, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 2, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 3, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 3, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 3, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 3, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 3, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 3, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 3, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 3, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 3, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 3, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 4, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 4, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 4, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 4, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 4, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 4, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 4, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 4, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 4, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 4, 1) = "R" Then ListBox2.Items.Add("0")


            If Mid$(str1, 5, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 5, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 5, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 5, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 5, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 5, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 5, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 5, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 5, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 5, 1) = "R" Then ListBox2.Items.Add("0")


            If Mid$(str1, 6, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 6, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 6, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 6, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 6, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 6, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 6, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 6, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 6, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 6, 1) = "R" Then ListBox2.Items.Add("0")
        End If
        ' Eight-letter key, the longest length accepted: positions 1–4 fill ListBox1 and positions
        ' 5–8 fill ListBox2.
        If a2 = 8 Then
            If Mid$(str1, 1, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 1, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 1, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 1, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 1, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 1, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 1, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 1, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 1, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 1, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 2, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 2, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 2, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 2, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 2, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 2, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 2, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 2, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 2, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 2, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 3, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 3, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 3, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 3, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 3, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 3, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 3, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 3, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 3, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 3, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 4, 1) = "A" Then ListBox1.Items.Add("2")
            If Mid$(str1, 4, 1) = "B" Then ListBox1.Items.Add("4")
            If Mid$(str1, 4, 1) = "C" Then ListBox1.Items.Add("6")
            If Mid$(str1, 4, 1) = "D" Then ListBox1.Items.Add("8")
            If Mid$(str1, 4, 1) = "E" Then ListBox1.Items.Add("0")
            If Mid$(str1, 4, 1) = "F" Then ListBox1.Items.Add("1")
            If Mid$(str1, 4, 1) = "G" Then ListBox1.Items.Add("3")
            If Mid$(str1, 4, 1) = "H" Then ListBox1.Items.Add("5")
            If Mid$(str1, 4, 1) = "J" Then ListBox1.Items.Add("7")
            If Mid$(str1, 4, 1) = "K" Then ListBox1.Items.Add("9")

            If Mid$(str1, 5, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 5, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 5, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 5, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 5, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 5, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 5, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 5, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 5, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 5, 1) = "R" Then ListBox2.Items.Add("0")

            If Mid$(str1, 6, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 6, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 6, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 6, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 6, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 6, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 6, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 6, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 6, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 6, 1) = "R" Then ListBox2.Items.Add("0")


            If Mid$(str1, 7, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 7, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 7, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 7, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 7, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 7, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 7, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 7, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 7, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 7, 1) = "R" Then ListBox2.Items.Add("0")

            If Mid$(str1, 8, 1) = "S" Then ListBox2.Items.Add("1")
            If Mid$(str1, 8, 1) = "L" Then ListBox2.Items.Add("2")
            If Mid$(str1, 8, 1) = "T" Then ListBox2.Items.Add("3")
            If Mid$(str1, 8, 1) = "M" Then ListBox2.Items.Add("4")
            If Mid$(str1, 8, 1) = "U" Then ListBox2.Items.Add("5")
            If Mid$(str1, 8, 1) = "N" Then ListBox2.Items.Add("6")
            If Mid$(str1, 8, 1) = "W" Then ListBox2.Items.Add("7")
            If Mid$(str1, 8, 1) = "P" Then ListBox2.Items.Add("8")
            If Mid$(str1, 8, 1) = "Y" Then ListBox2.Items.Add("9")
            If Mid$(str1, 8, 1) = "R" Then ListBox2.Items.Add("0")

        End If
        ' s1 gathers the decoded digits. It is reset here, after the mapping, and built only once
        ' both lists have passed their checks.
        s1 = ""

        ' Unequal counts mean at least one letter fell outside its table, or a letter from the
        ' wrong table sat in one half. For example, "SA" adds nothing to ListBox1 and nothing to
        ' ListBox2, so the counts match at zero. In contrast, "AA" gives ListBox1 two items and
        ' ListBox2 none, and is rejected here.
        If ListBox1.Items.Count <> ListBox2.Items.Count Then
            yanlis2()
            Exit Sub
        End If

        Dim i1 As Integer
        ' Each digit from the first half must equal the digit at the same index from the second
        ' half, so the second half re-encodes the first with the other alphabet. Example: "AS"
        ' gives "2" against "1" and is rejected, while "BM" gives "4" against "4" and passes. The
        ' items are Objects, and the = comparison works on their string values.
        For i1 = 0 To ListBox1.Items.Count - 1
            If Not ListBox1.Items(i1) = ListBox2.Items(i1) Then
                yanlis2()
                Exit Sub
            End If

        Next

        Dim i3 As Integer
        ' The first-half digits are joined in list order. For example, "ABLM" passes the checks
        ' above and builds s1 = "24".
        For i3 = 0 To ListBox1.Items.Count - 1

            s1 = s1 & ListBox1.Items(i3)

        Next

        ' The joined digits must match the text of macaddress1 exactly, character for character.
        ' So only text made of up to four decimal digits can ever be matched by a key. A key whose
        ' letters all fell outside both tables leaves s1 empty, and it passes here only if that
        ' text is also empty.
        If Not s1 = macaddress1.Text Then
            yanlis2()
            Exit Sub
        End If
' Control reaches gec1 in two ways: through the fixed-literal jump, or by falling through after
' every length, count, pairwise and text check has passed.
gec1:

        ' SaveSetting writes the value "1" to the Profile key in the per-user Visual Basic
        ' settings store, so the registered state persists beyond this run of the form.
        SaveSetting("Settings", "System", "Profile", "1")
        ' These controls are hidden only on success, and the window title is replaced before
        ' showabout is called. A rejected key leaves all of them as they were.
        unregistered1.Visible = False
        LinkLabel1.Visible = False
        ToolStripMenuItem1.Visible = False
        ToolStripSeparator1.Visible = False
        ToolStripTextBox1.Visible = False
        Me.Text = "Super Easy MP3 Downloader"
        showabout()

    End Sub
End Class
