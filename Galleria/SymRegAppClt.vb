''' <summary>
''' Checks a registration key against a three-character application code, using lookup tables built
''' once per instance. New sizes five string arrays and FillArrays fills them, so VerifyKey can then
''' run any number of times without changing shared state. VerifyKey strips the key and uses one of
''' its characters to pick a 23-character routing pattern that sorts the remaining characters into
''' groups. Other key characters choose two 36-character alphabets and two eight-digit orderings.
''' The key passes only if the reordered groups line up position for position in those alphabets and
''' three routed characters match AppKey.
''' </summary>
Public Class SymRegAppClt
    ''' <summary>
    ''' Created in New and filled by FillArrays, so any instance has them ready before VerifyKey
    ''' reads them; VerifyKey only reads them.
    ''' </summary>
    Private strLeftKey, strRightKey, strPattern, strLeftPattern, strRightPattern As System.Array
    ''' <summary>
    ''' Each failing path ends in False, including exceptions from a null argument, a key too short
    ''' for the Remove calls, or a table index out of range; True is returned only after all three
    ''' checks pass.
    ''' </summary>
    Public Function VerifyKey(ByVal RegistrationKey As String, ByVal AppKey As String) As Boolean

        'Purpose       : Verify the legality of a registration
        'Input         : RegistrationKey (String) : Registration number to verify
        '                AppKey (String) : Application code available in the software certificate
        'Returns       : True  : The registration code is recognized by the application
        '                False : Invalid registration code

        Try
            Dim bResult As Boolean
            Dim intPatternIndex, intTempIndex1, intTempIndex2, intCount As Short
            Dim sbLeftKey As New System.Text.StringBuilder
            Dim sbRightKey As New System.Text.StringBuilder
            Dim sbTempKey As New System.Text.StringBuilder
            Dim sbTempKey1 As New System.Text.StringBuilder
            Dim sbLeftIndex As New System.Text.StringBuilder
            Dim sbRightIndex As New System.Text.StringBuilder
            Dim sbLeftPattern As New System.Text.StringBuilder
            Dim sbRightPattern As New System.Text.StringBuilder
            Dim sbLeftAppKey As New System.Text.StringBuilder
            Dim sbRightAppKey As New System.Text.StringBuilder
            Dim sbTempAppKey As New System.Text.StringBuilder
            Dim sbSubStringLeft As New System.Text.StringBuilder
            Dim sbSubStringRight As New System.Text.StringBuilder
            Dim sbTempIndex As New System.Text.StringBuilder
            Dim sbTempAppIndex As New System.Text.StringBuilder

            Dim strMapPatternKey, strSecretKey As String

            ' Holds 36 characters; InStr gives a 1-based position, and subtracting 1 makes it a
            ' 0-based table row, while a character absent from it yields -1, which makes GetValue
            ' throw and the method return False.
            strMapPatternKey = "OT7D0VRPXS1AE2UCHK548L63GQFIBZNMWYJ9"
            strSecretKey = "$#&^!@)("

            If AppKey.Length <> 3 Then
                'Error if the length of the application code is different from 3 characters
                Return False
            End If

            ' Dashes are dropped wherever they appear, so grouping does not matter; Remove(21, 1)
            ' then deletes the 22nd remaining character and throws when fewer than 22 are left.
            sbLeftKey.Append(RegistrationKey.Replace("-", ""))
            sbLeftKey.Remove(21, 1)
            'Determine the pattern number
            intPatternIndex = InStr(strMapPatternKey, Mid(sbLeftKey.ToString(), 5, 1)) - 1
            ' The 5th character is read after the 22nd is gone, which does not shift it; if it is
            ' the first character of strMapPatternKey, InStr returns 1 and row 0 of strPattern is
            ' copied.
            sbTempKey.Append(strPattern.GetValue(intPatternIndex))
            'Remove the 5th character
            sbLeftKey.Remove(4, 1)
            ' Patterns are 23 characters long, so the stripped key must have held exactly 25
            ' characters; for example a 29-character key of five groups of five joined by four
            ' dashes strips to 25, then loses two.
            If sbLeftKey.Length <> 23 Then
                Return False
            End If
            'Sorting the key to the left and right side with the selected pattern
            While (sbTempKey.Length >= 1)
                ' Walks the pattern and the key in step, and each pattern character decides where
                ' the key character at the same position goes; in row 0, for example, there are
                ' three A, eight a, eight b and one each of 1 to 4.
                Select Case Mid(sbTempKey.ToString(), 1, 1)
                    Case "A"
                        ' These characters are later compared with AppKey, and only the first
                        ' three of them are checked.
                        sbTempKey1.Append(Mid(sbLeftKey.ToString(), 1, 1))
                    Case "a"
                        ' The a and b characters form the two groups that the eight-digit
                        ' orderings rearrange and then compare against each other.
                        sbLeftIndex.Append(Mid(sbLeftKey.ToString(), 1, 1))
                    Case "b"
                        sbRightIndex.Append(Mid(sbLeftKey.ToString(), 1, 1))
                    Case "1"
                        ' The 1 and 2 characters each pick one of 36 alphabets, from strLeftKey
                        ' and strRightKey respectively.
                        sbTempIndex.Append(Mid(sbLeftKey.ToString(), 1, 1))
                    Case "2"
                        sbTempAppIndex.Append(Mid(sbLeftKey.ToString(), 1, 1))
                    Case "3"
                        ' The 3 and 4 characters select rows of strLeftPattern and
                        ' strRightPattern, which have only ten rows, so a character outside the
                        ' first ten of strMapPatternKey causes an out-of-range GetValue and a
                        ' False result.
                        intTempIndex1 = InStr(strMapPatternKey, Mid(sbLeftKey.ToString(), 1, 1)) - 1
                    Case "4"
                        intTempIndex2 = InStr(strMapPatternKey, Mid(sbLeftKey.ToString(), 1, 1)) - 1
                End Select
                ' Removing the first character of both builders keeps them aligned; since both
                ' start at 23 characters, the loop ends after 23 passes with sbLeftKey empty.
                sbTempKey.Remove(0, 1)
                sbLeftKey.Remove(0, 1)
            End While
            'Map the code with the second encryption stage
            sbLeftAppKey.Append(strLeftKey.GetValue(InStr(strMapPatternKey, sbTempIndex.ToString()) - 1))
            ' Each alphabet row is 36 characters, so InStr on it returns 1 to 36, a position the
            ' comparisons below work with.
            sbRightAppKey.Append(strRightKey.GetValue(InStr(strMapPatternKey, sbTempAppIndex.ToString()) - 1))
            'Sorting patterns
            sbLeftPattern.Append(strLeftPattern.GetValue(intTempIndex1))
            sbRightPattern.Append(strRightPattern.GetValue(intTempIndex2))
            ' Gathers group characters in ordering order: for left ordering "12764385" the digit 3
            ' is in position 6, so the third character of sbSubStringLeft is the sixth character
            ' of sbLeftIndex.
            For intCount = 1 To 8
                'Filling the temporary buffers in the order of the selected layout
                sbSubStringLeft.Append(Mid(sbLeftIndex.ToString(), InStr(sbLeftPattern.ToString(), intCount.ToString()), 1))
                sbSubStringRight.Append(Mid(sbRightIndex.ToString(), InStr(sbRightPattern.ToString(), intCount.ToString()), 1))
            Next
            'Check the correspondence between the generated code and the code sent
            For intCount = 1 To 8
                ' Checks positions, not characters: the nth left character must sit at the same
                ' place in its alphabet as the nth right character does in the other alphabet.
                If InStr(sbLeftAppKey.ToString(), Mid(sbSubStringLeft.ToString(), intCount, 1)) <> InStr(sbRightAppKey.ToString(), Mid(sbSubStringRight.ToString(), intCount, 1)) Then
                    Return False
                End If
            Next
            'Verification of application codes
            For intCount = 1 To 3
                ' Each of the first three A-routed characters must sit at the same place in the
                ' left alphabet as the matching AppKey character sits in strMapPatternKey.
                If InStr(sbLeftAppKey.ToString(), Mid(sbTempKey1.ToString(), intCount, 1)) <> InStr(strMapPatternKey, Mid(AppKey, intCount, 1)) Then
                    Return False
                End If
            Next
        Catch objException As Exception
            ' Turns every exception into a plain rejection, so callers only ever see True or
            ' False.
            Return False
        End Try
        ' Reached only when none of the earlier checks has returned.
        Return True
    End Function

    ''' <summary>
    ''' Loads the constant tables into the arrays that New has already created; each SetValue index
    ''' fits those sizes, 0 to 35 for the first three arrays and 0 to 9 for the last two.
    ''' </summary>
    Private Sub FillArrays()
        ' Rows here and in strLeftKey are the 36-character alphabets, chosen by the 0-based
        ' position in strMapPatternKey of a routed key character.
        strRightKey.SetValue("CP1NK03TOMSI7Y9RBFJW4VD8UEX5ALQHZ26G", 0)
        strRightKey.SetValue("ZNMILVYD2GBF9K1QU63OWC57S0JRETA48XHP", 1)
        strRightKey.SetValue("5B34V8ECZY0FP1MGAQRS7UIOJLH9WX26TDKN", 2)
        strRightKey.SetValue("YLTKAEWS9ZRCIDPVN3XGUQFO547BMH81260J", 3)
        strRightKey.SetValue("C2LUO6E7WFNRI9MPHTADSQ3JK0B51XYZ8V4G", 4)
        strRightKey.SetValue("06Z2XBAGIV7QHPD4TKC8JE1F3WU9RLS5YMON", 5)
        strRightKey.SetValue("VJRFXTAWE6D1CUG02L43ONBPMS58YQ9ZIK7H", 6)
        strRightKey.SetValue("8475OT0PLBKQRIZ9JC2YAMEU3HDVXWGSF6N1", 7)
        strRightKey.SetValue("TGYIMC08NJVXOP3DSBZ1K4Q7LE9R2AWH6FU5", 8)
        strRightKey.SetValue("RMETZJ7G82DXL6QV49SNBOPY51KIU0WHFCA3", 9)
        strRightKey.SetValue("D165SZ7T39I2F0NV4YJGHURALPOKWCBQE8XM", 10)
        strRightKey.SetValue("37INRJZWTK4P60DE28BS9O5FYAQHLXUCG1VM", 11)
        strRightKey.SetValue("MPYH5CFWDKSAI06T38QU971ZNJRGE4VOB2LX", 12)
        strRightKey.SetValue("XAN43MRPSD2U957HQ8LK0FOGZCWT1EBIYJ6V", 13)
        strRightKey.SetValue("MH2LZ7KRFSGDX5V3P0C1UA4OJWYNQ8T69BIE", 14)
        strRightKey.SetValue("LGQTZ4H0U3VE1BSM5DR62CFYX9IOANJPWK78", 15)
        strRightKey.SetValue("NA5QWZSKJ2BIDXMCG079LE1FO46V3TYUP8RH", 16)
        strRightKey.SetValue("KEHCB94QM26XV30ZJG5FLNUWSYP1DA87OIRT", 17)
        strRightKey.SetValue("764VRCF9LGNDOZ0EI8A1QWHS3PYMJ5TUBX2K", 18)
        strRightKey.SetValue("S6JLQRTHY2AW95XIEN7GF1K3POCBU04ZD8MV", 19)
        strRightKey.SetValue("HBY5N0LKMDTGX6Q3CSVW7PU842E91IFJAZOR", 20)
        strRightKey.SetValue("V6KJNOF5E2X4RTL83AQIZPHDGB9UCSMY0W71", 21)
        strRightKey.SetValue("06Z2XBAGIV7QHPD4TKC8JE1F3WU9RLS5YMON", 22)
        strRightKey.SetValue("R0PZXO8VCTS6QIB9MD4G1F3KHEAYW2ULN57J", 23)
        strRightKey.SetValue("1L59TR3VISJ7O8Y60QAXPBUKWZ2CNDMGF4HE", 24)
        strRightKey.SetValue("3SUVOP4C1EIZDN5TQBKLXHM8FW0RJ2Y79GA6", 25)
        strRightKey.SetValue("9WA0LOFNTKGV7ESJCDZB3UIM4YP58XQ26R1H", 26)
        strRightKey.SetValue("9APEZYTMSWU30QFBLRO4J6H5G1K8I2XD7VCN", 27)
        strRightKey.SetValue("UNFRWGV4P5186SDEOQIXYCTB3MK0LHAJ297Z", 28)
        strRightKey.SetValue("OJVIANQE0C3HP86XYFM51WR7G9L2KD4BTUZS", 29)
        strRightKey.SetValue("YPJAQB5VXKD46U8OL17H9MWZSCEI2TN30GFR", 30)
        strRightKey.SetValue("81XILBYT6J32WFRO7KA59ES4DQZVUCMG0PHN", 31)
        strRightKey.SetValue("H7OB12FCSUEPK8WMX0VJD65ZTYQIG39RNAL4", 32)
        strRightKey.SetValue("462XUEPL1CZ73AJRQMNY90DBGVF8KTHISO5W", 33)
        strRightKey.SetValue("XFTHAO0489K3SJI61RPMQYB5V2NCEDGW7ZLU", 34)
        strRightKey.SetValue("01963O5WGFRT8B72NKPLDXCAHY4VIJQMZEUS", 35)

        strLeftKey.SetValue("3TCY15ZI6AF284DBEP7QX0LRNHJWVSKUGOM9", 0)
        strLeftKey.SetValue("40TNACYQR2IVMU5SPO67H3XJDEKF1LZW9BG8", 1)
        strLeftKey.SetValue("0QLS5B147TWEOG2FICA86KUZVDJYMRXHP9N3", 2)
        strLeftKey.SetValue("HO4TDQK1ANF8W0S765YU9BGPJZRLMVI2CEX3", 3)
        strLeftKey.SetValue("41T706JD8RKBNCQEA5SPHOV2ZUMIX3YL9GFW", 4)
        strLeftKey.SetValue("1KM6LF7SEYP4WRQOTHUZJG23IA5XD09NB8CV", 5)
        strLeftKey.SetValue("2Z5TUM6W3LOVDGE0AJN97H8RB4Y1CQKIXPFS", 6)
        strLeftKey.SetValue("8HVYPN6BJI9GK5EW17TARX34Q0SMUZD2FCLO", 7)
        strLeftKey.SetValue("DZN3KP9QYBM4LUFIRV6CAG5OH8T0JEW172XS", 8)
        strLeftKey.SetValue("0O3GDA7NT685B4ZWV2KLCHQPX1RIUFJ9YSME", 9)
        strLeftKey.SetValue("5EBQ2RN0KUV1H7TXPDJOC63F8AMZSIYLG94W", 10)
        strLeftKey.SetValue("AW4SVPOL3KBJNYXHG6UT2I1RM0CF9QZ857ED", 11)
        strLeftKey.SetValue("GDVXQPS3IFT7RJY98L2UE1N506ZOHMCBAWK4", 12)
        strLeftKey.SetValue("W8B2IURXSYJNMFH95O1DT04AVC6ZLQ7KEGP3", 13)
        strLeftKey.SetValue("7E5GUITL4NJXMFOW2VPHZBQAK03DSY16RC98", 14)
        strLeftKey.SetValue("N0LMOKWEF5CHJI9YZXQ48R1G6BVDST72A3UP", 15)
        strLeftKey.SetValue("2ODUZCFV7M8SIA0QTN415HJEPW93RXL6KYGB", 16)
        strLeftKey.SetValue("764VRCF9LGNDOZ0EI8A1QWHS3PYMJ5TUBX2K", 17)
        strLeftKey.SetValue("ZNMILVYD2GBF9K1QU63OWC57S0JRETA48XHP", 18)
        strLeftKey.SetValue("2VC7IRWTE306QXU9AH81MJLDBSPZ45YOKGNF", 19)
        strLeftKey.SetValue("RA93725ZGOP0KXLN8MJI6YWCQ1EBDVSHUF4T", 20)
        strLeftKey.SetValue("F4PDIZOY3WXLG9B1CV27TQ85EN6H0SRAKJMU", 21)
        strLeftKey.SetValue("DNHCV90BA21GQRFIXJZE7UK3486SWL5MYPOT", 22)
        strLeftKey.SetValue("LJZD4NT8CVH5RF27K6OY0IWMPXGE931SUQBA", 23)
        strLeftKey.SetValue("KJR7YF0WCMLSA34H2X1P95G6ZV8EBUIODTNQ", 24)
        strLeftKey.SetValue("H4I5AQUBMROJKL6ZND2YG7V3TPC19EWX8SF0", 25)
        strLeftKey.SetValue("YX1A3ST7U9F2GHOVECZJQB68IPKW5DL4N0MR", 26)
        strLeftKey.SetValue("FNT1CMHJQ2V8YKSWGBE4ID375LAXOP0U96RZ", 27)
        strLeftKey.SetValue("69JS53ITMDH4ARQYUK20BVEFNLZXCOW7PG81", 28)
        strLeftKey.SetValue("UG2X1KY5W8NCD6F9T7P0OZLM3IRJBA4HESQV", 29)
        strLeftKey.SetValue("K3BOLT60UQG9XY5SMZVCE18AF2DIWHR4N7PJ", 30)
        strLeftKey.SetValue("YH3VWINOG0AMZT6RKUDBC1X84FP7EQL952JS", 31)
        strLeftKey.SetValue("9OV083MCRXATSQ5EHZ1FB2D7JGKP4IWYN6UL", 32)
        strLeftKey.SetValue("GMCAKL97XSTNYJW68UQ4DR1Z02OEBFVIHP35", 33)
        strLeftKey.SetValue("7843BYCKT6GJ0RSAIZFH9DMEV2LPNQO1XW5U", 34)
        strLeftKey.SetValue("NWYSKTZVJ1QMPXU9F5ROLB07CIAEHG8263D4", 35)

        ' Each pattern row is 23 characters, one per character of the stripped key, and row 0 is
        ' used when the key's 5th character is the first of strMapPatternKey.
        strPattern.SetValue("aabAaAab3aa21babbb4aAbb", 0)
        strPattern.SetValue("AAabababbabaa1bAb234aab", 1)
        strPattern.SetValue("A4bba3baaAaa1bba2bbAaab", 2)
        strPattern.SetValue("aAabbbaA1abbb43aabAaa2b", 3)
        strPattern.SetValue("b4bAaaba2bbbaA3bab1aaAa", 4)
        strPattern.SetValue("bbaAabAaa1b2aba3Aa4abbb", 5)
        strPattern.SetValue("AbabaA3A4baa1aabb2babba", 6)
        strPattern.SetValue("bb2bAaab4aaaAbbba1aaA3b", 7)
        strPattern.SetValue("2babAAa31abbbbbbaaa4Aaa", 8)
        strPattern.SetValue("ab42abAAaabaAabb13abbba", 9)
        strPattern.SetValue("a1a4A2aAbababAbabaa3bbb", 10)
        strPattern.SetValue("ab3ababAA2aba41ababAbba", 11)
        strPattern.SetValue("bbbAaa4abb3AaaaA1ababb2", 12)
        strPattern.SetValue("ba1a2AabbaAbaAabbabba34", 13)
        strPattern.SetValue("bbAbbbaa2Aa4Aaba1abb3aa", 14)
        strPattern.SetValue("babbabaA3bb1aa42aaAAbba", 15)
        strPattern.SetValue("bA1aaab3abbAab42baaaAbb", 16)
        strPattern.SetValue("AAbbababbaAab3aa2bb4a1a", 17)
        strPattern.SetValue("bAabbAaaa412aab3abbbaAb", 18)
        strPattern.SetValue("bAaab3aAbbaaa1bbb4a2Aab", 19)
        strPattern.SetValue("baba3aAa4A1abbbbabbAa2a", 20)
        strPattern.SetValue("b1abbaba2AaAabaA3bbba4a", 21)
        strPattern.SetValue("aAbabaaaaAbb1b2b3aAa4bb", 22)
        strPattern.SetValue("bAaa3b2aAbaaA1babbbaba4", 23)
        strPattern.SetValue("a3bA2aab4b1baabaAAbbbaa", 24)
        strPattern.SetValue("abaa3bAaa21baAbbba4bAba", 25)
        strPattern.SetValue("baAbbabaa2a3bA1Abaab4ab", 26)
        strPattern.SetValue("Abaa12ababbb4Aabba3abaA", 27)
        strPattern.SetValue("aAbAb2baAbaa1baab3baab4", 28)
        strPattern.SetValue("ba1abbbb23abaaaAAaAbb4a", 29)
        strPattern.SetValue("aabab2AbaAab4abbab1Aba3", 30)
        strPattern.SetValue("AAaabAbb1ab3bb42baaaaab", 31)
        strPattern.SetValue("bAbab43bAbabaa1Aaaba2ab", 32)
        strPattern.SetValue("2b1aabb3bAabaaAbaab4Aba", 33)
        strPattern.SetValue("abbbaa1baab4aAa23bbbaAA", 34)
        strPattern.SetValue("1baAAbAba3a2aab4baabbba", 35)

        ' Row 0 holds each digit 1 to 8 once, so InStr finds each digit the loop asks for and the
        ' eight group characters are simply reordered.
        strLeftPattern.SetValue("12764385", 0)
        strLeftPattern.SetValue("13542687", 1)
        strLeftPattern.SetValue("31856742", 2)
        strLeftPattern.SetValue("71536248", 3)
        strLeftPattern.SetValue("67215834", 4)
        strLeftPattern.SetValue("68427135", 5)
        strLeftPattern.SetValue("84237561", 6)
        strLeftPattern.SetValue("16528473", 7)
        strLeftPattern.SetValue("15683724", 8)
        strLeftPattern.SetValue("18726354", 9)

        ' Indexed the same way as strLeftPattern, but by the key character routed by 4 instead of
        ' 3.
        strRightPattern.SetValue("13784625", 0)
        strRightPattern.SetValue("17485263", 1)
        strRightPattern.SetValue("86243715", 2)
        strRightPattern.SetValue("64785321", 3)
        strRightPattern.SetValue("51482376", 4)
        strRightPattern.SetValue("37814625", 5)
        strRightPattern.SetValue("13746258", 6)
        strRightPattern.SetValue("57486321", 7)
        strRightPattern.SetValue("15473628", 8)
        strRightPattern.SetValue("46813275", 9)

    End Sub

    Public Sub New()
        ' Sizes the arrays before FillArrays writes into them, since SetValue on an unsized or
        ' smaller array would fail.
        strLeftKey = System.Array.CreateInstance(GetType(String), 36)
        strRightKey = System.Array.CreateInstance(GetType(String), 36)
        strPattern = System.Array.CreateInstance(GetType(String), 36)
        strLeftPattern = System.Array.CreateInstance(GetType(String), 10)
        strRightPattern = System.Array.CreateInstance(GetType(String), 10)
        Call FillArrays()
    End Sub

End Class
