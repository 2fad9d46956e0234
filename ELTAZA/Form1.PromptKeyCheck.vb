Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates a typed key for lengths 2, 4, 6 or 8. The first half of the key must decode,
    ''' through the letter table A B C D E F G H J K, to the same digit string that the second half
    ''' decodes to through the letter table S L T M U N W P Y R. That digit string must also equal
    ''' the text shown in macaddress1. On success it stores a flag and switches the form into its
    ''' registered state. On any failure it calls yanlis and returns without storing anything.
    ''' </summary>
    Private Sub check1(ByVal ft2 As Object)
        ' An empty key returns at once, before the lists are cleared, so ListBox1 and ListBox2
        ' keep whatever the previous call left in them. Because ft2 is typed Object, this and the
        ' later comparisons are resolved at run time rather than as typed string comparisons.
        If ft2 = "" Then Exit Sub
        ' ListBox1 and ListBox2 are form controls used as scratch buffers. ListBox1 collects the
        ' digits decoded from the first half and ListBox2 the digits from the second half, so both
        ' must start empty or earlier digits would shift the positional comparison below.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ' The key is uppercased, so lowercase input decodes the same way as uppercase. Every
        ' letter test below compares against an uppercase literal.
        Dim strXing As String = UCase(ft2)
        ' The length is stored in a String and later compared with integer literals through
        ' implicit conversion. Only the values 2, 4, 6 and 8 survive the checks that follow.
        Dim strB2 As String = Len(strXing)
        ' When the uppercased key equals this fixed literal and the clock reports one fixed year
        ' and month, the whole validation block is skipped. Control then goes straight to storing
        ' the flag and updating the form, so macaddress1 is not consulted on that path.
        If Not (strXing = "003468992752" And Year(Now) = 2011 And Month(Now) = 9) Then
            ' Lengths 1, 3, 5 and 7 and anything above 8 are rejected here one by one. Zero never
            ' reaches this point because of the empty check above, so only an even length from 2
            ' to 8 goes on to decoding.
            If strB2 = 1 Then
                yanlis()
                Exit Sub
            ElseIf strB2 = 3 Then
                yanlis()
                Exit Sub
            ElseIf strB2 = 5 Then
                yanlis()
                Exit Sub
            ElseIf strB2 = 7 Then
                yanlis()
                Exit Sub
            ElseIf strB2 > 8 Then
                yanlis()
                Exit Sub
            End If
            ' For a 2-character key the first character is the single digit letter and the second
            ' is its single check letter. For example, "AL" puts 2 into ListBox1 from A, and 2
            ' into ListBox2 from L.
            If strB2 = 2 Then
                If Mid(strXing, 1, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 1, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 1, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 1, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 1, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 1, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 1, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 1, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 1, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 1, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' The second table maps S to 1, L to 2, T to 3, M to 4, U to 5, N to 6, W to 7, P
                ' to 8, Y to 9 and R to 0. It is a different alphabet from the first table. A
                ' valid key therefore encodes every digit twice, once in each alphabet.
                If Mid(strXing, 2, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 2, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 2, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 2, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 2, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 2, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 2, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 2, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 2, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 2, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If
            End If

            ' For 4 characters, positions 1 and 2 feed ListBox1 in order and positions 3 and 4
            ' feed ListBox2 in order. For example, "BAML" gives 4 and 2 from B and A, then 4 and 2
            ' from M and L, so both lists hold 4, 2.
            If strB2 = 4 Then
                If Mid(strXing, 1, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 1, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 1, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 1, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 1, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 1, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 1, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 1, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 1, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 1, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 2 is decoded with the same table as position 1 and appended after it.
                ' Item order in ListBox1 follows character order, and the index-by-index
                ' comparison depends on that order.
                If Mid(strXing, 2, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 2, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 2, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 2, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 2, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 2, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 2, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 2, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 2, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 2, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 3 starts the second half of a 4-character key. It is decoded with the S
                ' L T M U N W P Y R table into ListBox2, which the later loop compares against
                ' ListBox1's first item.
                If Mid(strXing, 3, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 3, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 3, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 3, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 3, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 3, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 3, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 3, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 3, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 3, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If

                ' Position 4 supplies ListBox2's second item. It must decode to the same digit as
                ' position 2, or the key fails in the element-wise check.
                If Mid(strXing, 4, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 4, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 4, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 4, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 4, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 4, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 4, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 4, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 4, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 4, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If
            End If


            ' For 6 characters, positions 1 to 3 go to ListBox1 and positions 4 to 6 go to
            ' ListBox2. For example, "ABCLMP" decodes to 2, 4, 6 on the left and to 2, 4, 8 on the
            ' right. It fails at index 2, because P gives 8 where C gave 6.
            If strB2 = 6 Then
                If Mid(strXing, 1, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 1, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 1, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 1, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 1, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 1, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 1, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 1, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 1, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 1, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Same table as position 1, repeated for the second character. This 6-character
                ' branch has no shared helper with the 4- or 8-character branches, so a table
                ' change must be made in every copy.
                If Mid(strXing, 2, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 2, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 2, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 2, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 2, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 2, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 2, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 2, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 2, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 2, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' The third character completes the first half of a 6-character key. At most three
                ' digits reach ListBox1 in this branch.
                If Mid(strXing, 3, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 3, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 3, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 3, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 3, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 3, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 3, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 3, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 3, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 3, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' In the 6-character layout the second half starts at position 4. The same
                ' position-4 letters are read with the digit table in the 8-character branch, so
                ' each branch uses its own alphabet per position.
                If Mid(strXing, 4, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 4, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 4, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 4, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 4, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 4, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 4, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 4, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 4, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 4, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If

                ' The fifth character yields ListBox2's second item in the 6-character layout. It
                ' is compared with ListBox1's second item, which came from position 2.
                If Mid(strXing, 5, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 5, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 5, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 5, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 5, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 5, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 5, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 5, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 5, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 5, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If

                ' The sixth character closes the 6-character key. After it, both lists should hold
                ' three items each if every character was in its table.
                If Mid(strXing, 6, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 6, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 6, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 6, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 6, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 6, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 6, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 6, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 6, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 6, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If
            End If


            ' For 8 characters, positions 1 to 4 use the digit table into ListBox1 and positions 5
            ' to 8 use the second table into ListBox2. The result is at most a four-digit code.
            If strB2 = 8 Then
                If Mid(strXing, 1, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 1, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 1, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 1, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 1, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 1, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 1, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 1, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 1, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 1, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 2 of an 8-character key, decoded into ListBox1 after position 1's
                ' digit.
                If Mid(strXing, 2, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 2, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 2, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 2, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 2, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 2, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 2, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 2, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 2, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 2, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 3 of an 8-character key. The same A to K table and the same digit
                ' values apply as in the shorter layouts.
                If Mid(strXing, 3, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 3, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 3, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 3, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 3, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 3, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 3, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 3, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 3, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 3, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 4 is the last digit letter of an 8-character key. ListBox1 can hold
                ' four items at most after it.
                If Mid(strXing, 4, 1) = "A" Then
                    ListBox1.Items.Add("2")
                End If
                If Mid(strXing, 4, 1) = "B" Then
                    ListBox1.Items.Add("4")
                End If
                If Mid(strXing, 4, 1) = "C" Then
                    ListBox1.Items.Add("6")
                End If
                If Mid(strXing, 4, 1) = "D" Then
                    ListBox1.Items.Add("8")
                End If
                If Mid(strXing, 4, 1) = "E" Then
                    ListBox1.Items.Add("0")
                End If
                If Mid(strXing, 4, 1) = "F" Then
                    ListBox1.Items.Add("1")
                End If
                If Mid(strXing, 4, 1) = "G" Then
                    ListBox1.Items.Add("3")
                End If
                If Mid(strXing, 4, 1) = "H" Then
                    ListBox1.Items.Add("5")
                End If
                If Mid(strXing, 4, 1) = "J" Then
                    ListBox1.Items.Add("7")
                End If
                If Mid(strXing, 4, 1) = "K" Then
                    ListBox1.Items.Add("9")
                End If

                ' Position 5 opens the check half of an 8-character key. Its digit must match the
                ' digit from position 1.
                If Mid(strXing, 5, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 5, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 5, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 5, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 5, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 5, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 5, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 5, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 5, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 5, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If

                ' Position 6 must decode to the same digit as position 2.
                If Mid(strXing, 6, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 6, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 6, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 6, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 6, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 6, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 6, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 6, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 6, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 6, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If

                ' Position 7 must decode to the same digit as position 3.
                If Mid(strXing, 7, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 7, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 7, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 7, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 7, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 7, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 7, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 7, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 7, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 7, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If


                ' Position 8 must decode to the same digit as position 4. For example, "ABCDLMNP"
                ' gives 2, 4, 6, 8 on both sides and yields the string "2468".
                If Mid(strXing, 8, 1) = "S" Then
                    ListBox2.Items.Add("1")
                End If
                If Mid(strXing, 8, 1) = "L" Then
                    ListBox2.Items.Add("2")
                End If
                If Mid(strXing, 8, 1) = "T" Then
                    ListBox2.Items.Add("3")
                End If
                If Mid(strXing, 8, 1) = "M" Then
                    ListBox2.Items.Add("4")
                End If
                If Mid(strXing, 8, 1) = "U" Then
                    ListBox2.Items.Add("5")
                End If
                If Mid(strXing, 8, 1) = "N" Then
                    ListBox2.Items.Add("6")
                End If
                If Mid(strXing, 8, 1) = "W" Then
                    ListBox2.Items.Add("7")
                End If
                If Mid(strXing, 8, 1) = "P" Then
                    ListBox2.Items.Add("8")
                End If
                If Mid(strXing, 8, 1) = "Y" Then
                    ListBox2.Items.Add("9")
                End If
                If Mid(strXing, 8, 1) = "R" Then
                    ListBox2.Items.Add("0")
                End If
            End If

            ' b accumulates the decoded digits from ListBox1. It is filled only after the two
            ' halves have been shown to agree.
            Dim b As String = ""
            If ListBox1.Items.Count <> ListBox2.Items.Count Then
                yanlis()
                Exit Sub
            End If
            ' The items are compared pairwise by index. The digits must agree in order, not just
            ' as a set. The first differing pair rejects the key without checking the rest.
            For i As Integer = 0 To ListBox1.Items.Count - 1
                If Not ListBox1.Items(i) = ListBox2.Items(i) Then
                    yanlis()
                    Exit Sub
                End If
            Next
            ' The digits are concatenated in list order. For the "BAML" example, b becomes "42".
            For i As Integer = 0 To ListBox1.Items.Count - 1
                b = b & ListBox1.Items(i)
            Next
            ' The decoded digit string must equal macaddress1's text exactly, as a string
            ' comparison. A key therefore works only on a form showing that same text. On success,
            ' the SaveSetting call that follows persists "1" under application "Settings", section
            ' "System", key "Profile". That happens before any of the form changes below.
            If Not b = macaddress1.Text Then
                yanlis()
                Exit Sub
            End If
        End If

        'kaydettim
        SaveSetting("Settings", "System", "Profile", "1")

        ' From here the form is switched to its registered look. The unregistered label, the link,
        ' and the menu item, separator and text box in the tool strip are all hidden. These
        ' controls are not shown again in this method.
        unregistered1.Visible = False
        LinkLabel1.Visible = False
        ToolStripMenuItem1.Visible = False
        ToolStripSeparator1.Visible = False
        ToolStripTextBox1.Visible = False
        ' The window title is replaced with a fixed caption, so any text the title had before is
        ' lost.
        Text = "Super Easy MP3 Downloader"
        ' showabout runs last, after the setting is saved and the controls are hidden. It runs on
        ' both the bypass path and the fully validated path.
        showabout()


    End Sub

End Class
