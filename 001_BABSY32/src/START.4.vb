' Turns one fixed-position text record into a display title. A numeric code is read from
' characters 133 to 136 of the record, and that code together with a language selector picks one
' pair of title constants. The pair is joined and handed back through a ByRef string. This part of
' the START form holds only one private helper, so the data path is short: record text in, code
' parsed, pair chosen, title out. The title constants it reads and the Utility_ErrPos marker it
' writes are declared outside this part. Codes of 9000 and above return before anything is chosen
' and leave the caller's string as it was; any other code or selector without a matching block
' yields an empty title.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the title by running through a long list of single-line If statements rather than
    ''' branching. None of them uses ElseIf, so every test is evaluated on each call, and the two
    ''' locals end up holding the Titel0 and Titel1 constants of the block whose code and selector
    ''' match. lesen must be the whole record, since the code is cut out by absolute position; it is
    ''' only read. sprache must be numeric text, because each comparison with 1 or 2 converts it to
    ''' a number and non-numeric text makes that conversion raise an exception. Prog is assigned on
    ''' every path except the early return for codes of 9000 and up.
    ''' </summary>
    Private Sub TitelRererenceAufbereiten(ByVal lesen As String, ByVal sprache As String, ByVal ausnahme As String, ByRef Prog As String)
        ' Holds the parsed code, and its value alone decides which block can match. Val returns a
        ' Double and the assignment converts it to Integer with rounding, so a field of '12.7'
        ' becomes 13 before any comparison is made.
        Dim i As Integer
        ' Both locals start empty so that a code or selector with no block leaves them empty. Prog
        ' then becomes an empty string instead of keeping the caller's value, unlike the early
        ' return for high codes.
        Dim progDtext As String = ""
        ' Receives the Titel1 constant of the matching block. Whether it is empty at the end is
        ' the only thing that decides between a plain title and one with a bracketed suffix.
        Dim progEtext As String = ""

        ' Stores a step label naming this method in Utility_ErrPos, a variable declared outside
        ' this part of the class.
        Utility_ErrPos = "01:TitelRererenceAufbereiten"

        ' Replaces the first label with step 02 before any parsing happens. If Mid, Val or one of
        ' the selector conversions below fails, the value left in Utility_ErrPos is this 02 label
        ' and not the 01 label.
        Utility_ErrPos = "02:TitelRererenceAufbereiten"

        ' Cuts the four characters at positions 133 to 136 (Mid counts from 1) and reads them with
        ' Val, which skips blanks and stops at the first character that cannot belong to a number.
        ' Worked values: '0245' gives 245, ' 12 ' gives 12, '1 2' gives 12 because inner blanks
        ' are skipped as well, '12AB' gives 12 and 'ABCD' gives 0. A record shorter than 133
        ' characters makes Mid return an empty string, so Val yields 0 and the code-0 block is
        ' chosen.
        i = Val(Mid(lesen, 133, 4))

        ' Codes from 9000 up leave the method before Prog is touched, so the caller keeps whatever
        ' string it passed in. With a four-character field this covers '9000' to '9999'. Every
        ' lower code goes on to the comparisons, including a negative one such as '-5', which
        ' matches nothing and ends as an empty title.
        If i >= 9000 Then Exit Sub
        ' Each group of four lines handles one code. Selector 1 copies the pair of constants whose
        ' names contain Deu, and selector 2 the pair whose names contain Eng; in both cases Titel0
        ' goes to progDtext and Titel1 to progEtext. Because And, unlike AndAlso, evaluates both
        ' sides, sprache is converted to a number already on this first test, whatever the code
        ' turns out to be.
        If i = 900 And sprache = 1 Then progDtext = CSHEETV01DeuTitel0 '--------Modul CSHEETV01-------
        ' Uses the same code and selector condition as the line above. The two lines of one
        ' selector always change together, so a match sets both locals from the same pair and
        ' never mixes constants taken from the two selector values.
        If i = 900 And sprache = 1 Then progEtext = CSHEETV01DeuTitel1
        ' The selector is compared numerically, so '2', '02' and ' 2' all match here. A selector
        ' of '3' or '0' matches no block in the method and produces an empty title.
        If i = 900 And sprache = 2 Then progDtext = CSHEETV01EngTitel0
        If i = 900 And sprache = 2 Then progEtext = CSHEETV01EngTitel1
        ' Code 901 is reached by a field of '0901', ' 901' or '901 ', since Val drops leading
        ' zeros and surrounding blanks.
        If i = 901 And sprache = 1 Then progDtext = REPORTV01DeuTitel0 '--------Modul REPORTV01-------
        If i = 901 And sprache = 1 Then progEtext = REPORTV01DeuTitel1
        If i = 901 And sprache = 2 Then progDtext = REPORTV01EngTitel0
        If i = 901 And sprache = 2 Then progEtext = REPORTV01EngTitel1
        ' Code 902. The codes 900 to 903 are the only ones from 900 upward that have blocks, so a
        ' field between '0904' and '8999' falls through every test and empties Prog.
        If i = 902 And sprache = 1 Then progDtext = TMODULV01DeuTitel0   '--------Modul TMODULV01-------
        If i = 902 And sprache = 1 Then progEtext = TMODULV01DeuTitel1
        If i = 902 And sprache = 2 Then progDtext = TMODULV01EngTitel0
        If i = 902 And sprache = 2 Then progEtext = TMODULV01EngTitel1
        ' Code 903 closes the 900 group. From here on the blocks are grouped by the P-number in
        ' their constant names rather than by numeric code order, which has no effect on the
        ' result because every test runs.
        If i = 903 And sprache = 1 Then progDtext = pdfREPORTV01DeuTitel0 '--------Modul pdfREPORTV01-------
        If i = 903 And sprache = 1 Then progEtext = pdfREPORTV01DeuTitel1
        If i = 903 And sprache = 2 Then progDtext = pdfREPORTV01EngTitel0
        If i = 903 And sprache = 2 Then progEtext = pdfREPORTV01EngTitel1
        ' Code 0 is also what Val returns for a blank, non-numeric or missing field. Such records
        ' therefore receive the P0000V01 titles rather than an empty result.
        If i = 0 And sprache = 1 Then progDtext = P0000V01DeuTitel0    '--------Modul P0000001-------
        If i = 0 And sprache = 1 Then progEtext = P0000V01DeuTitel1
        ' With selector 2 and a blank code field, the trace ends here: progDtext and progEtext
        ' hold the P0000V01 Eng pair, and all later tests evaluate false.
        If i = 0 And sprache = 2 Then progDtext = P0000V01EngTitel0
        If i = 0 And sprache = 2 Then progEtext = P0000V01EngTitel1
        ' Code 201 belongs to the P0000 family and sits beside code 0. Variant blocks take codes
        ' from 200 to 247, and a variant's code cannot be worked out from its family number; 200,
        ' for instance, belongs to P0050 and not to P0000.
        If i = 201 And sprache = 1 Then progDtext = P0000V02DeuTitel0     '--------Modul P0000002-------
        If i = 201 And sprache = 1 Then progEtext = P0000V02DeuTitel1
        If i = 201 And sprache = 2 Then progDtext = P0000V02EngTitel0
        If i = 201 And sprache = 2 Then progEtext = P0000V02EngTitel1
        ' Code 1. The base codes from here run from 1 to 120 and each equals the four digits of
        ' its family name, so P0001V01 sits at 1 and P0120V01 at 120. Every code appears in
        ' exactly one block, so at most one block can match. A new block needs a code not used
        ' anywhere here, or the later of two blocks with the same code would overwrite the earlier
        ' one's values.
        If i = 1 And sprache = 1 Then progDtext = P0001V01DeuTitel0    '--------Modul P0001001-------
        If i = 1 And sprache = 1 Then progEtext = P0001V01DeuTitel1
        If i = 1 And sprache = 2 Then progDtext = P0001V01EngTitel0
        If i = 1 And sprache = 2 Then progEtext = P0001V01EngTitel1
        ' Code 2 opens the P0002 family, which also owns codes 203 and 245 in the next two blocks.
        If i = 2 And sprache = 1 Then progDtext = P0002V01DeuTitel0    '--------Modul P0002001-------
        If i = 2 And sprache = 1 Then progEtext = P0002V01DeuTitel1
        If i = 2 And sprache = 2 Then progDtext = P0002V01EngTitel0
        If i = 2 And sprache = 2 Then progEtext = P0002V01EngTitel1
        ' Code 203 is the second member of the P0002 family, although its code lies far from the
        ' base code 2.
        If i = 203 And sprache = 1 Then progDtext = P0002V02DeuTitel0    '--------Modul P0002002-------
        If i = 203 And sprache = 1 Then progEtext = P0002V02DeuTitel1
        If i = 203 And sprache = 2 Then progDtext = P0002V02EngTitel0
        If i = 203 And sprache = 2 Then progEtext = P0002V02EngTitel1
        ' Code 245 is the third member of the P0002 family. It lies near the top of the 200 to 247
        ' variant range, so variant codes do not follow family order.
        If i = 245 And sprache = 1 Then progDtext = P0002V03DeuTitel0    '--------Modul P0002003-------
        If i = 245 And sprache = 1 Then progEtext = P0002V03DeuTitel1
        If i = 245 And sprache = 2 Then progDtext = P0002V03EngTitel0
        If i = 245 And sprache = 2 Then progEtext = P0002V03EngTitel1
        ' Code 3 is reached by a field of '0003', '   3' or '3   '.
        If i = 3 And sprache = 1 Then progDtext = P0003V01DeuTitel0    '--------Modul P0003001-------
        ' With selector 1 and code 3, this line completes the match; the remaining tests up to the
        ' last block still run but all evaluate false.
        If i = 3 And sprache = 1 Then progEtext = P0003V01DeuTitel1
        If i = 3 And sprache = 2 Then progDtext = P0003V01EngTitel0
        If i = 3 And sprache = 2 Then progEtext = P0003V01EngTitel1
        ' Codes 4, 5 and 6 are families with a single block each; each of them contributes exactly
        ' four lines.
        If i = 4 And sprache = 1 Then progDtext = P0004V01DeuTitel0    '--------Modul P0004001-------
        If i = 4 And sprache = 1 Then progEtext = P0004V01DeuTitel1
        If i = 4 And sprache = 2 Then progDtext = P0004V01EngTitel0
        If i = 4 And sprache = 2 Then progEtext = P0004V01EngTitel1
        If i = 5 And sprache = 1 Then progDtext = P0005V01DeuTitel0    '--------Modul P0005001-------
        If i = 5 And sprache = 1 Then progEtext = P0005V01DeuTitel1
        If i = 5 And sprache = 2 Then progDtext = P0005V01EngTitel0
        If i = 5 And sprache = 2 Then progEtext = P0005V01EngTitel1
        ' Code 6. With a field of '06AB' Val stops at 'A', gives 6, and the record lands here.
        If i = 6 And sprache = 1 Then progDtext = P0006V01DeuTitel0    '--------Modul P0006001-------
        If i = 6 And sprache = 1 Then progEtext = P0006V01DeuTitel1
        If i = 6 And sprache = 2 Then progDtext = P0006V01EngTitel0
        If i = 6 And sprache = 2 Then progEtext = P0006V01EngTitel1
        ' Code 7 opens the P0007 family, whose second member is code 238 in the next block.
        If i = 7 And sprache = 1 Then progDtext = P0007V01DeuTitel0    '--------Modul P0007001-------
        If i = 7 And sprache = 1 Then progEtext = P0007V01DeuTitel1
        If i = 7 And sprache = 2 Then progDtext = P0007V01EngTitel0
        If i = 7 And sprache = 2 Then progEtext = P0007V01EngTitel1
        ' Code 238 is the second member of the P0007 family.
        If i = 238 And sprache = 1 Then progDtext = P0007V02DeuTitel0    '--------Modul P0007002-------
        If i = 238 And sprache = 1 Then progEtext = P0007V02DeuTitel1
        If i = 238 And sprache = 2 Then progDtext = P0007V02EngTitel0
        If i = 238 And sprache = 2 Then progEtext = P0007V02EngTitel1
        ' Codes 8 to 13 are again single-block families, checked in ascending order.
        If i = 8 And sprache = 1 Then progDtext = P0008V01DeuTitel0    '--------Modul P0008001-------
        If i = 8 And sprache = 1 Then progEtext = P0008V01DeuTitel1
        If i = 8 And sprache = 2 Then progDtext = P0008V01EngTitel0
        If i = 8 And sprache = 2 Then progEtext = P0008V01EngTitel1
        If i = 9 And sprache = 1 Then progDtext = P0009V01DeuTitel0    '--------Modul P0009001-------
        If i = 9 And sprache = 1 Then progEtext = P0009V01DeuTitel1
        If i = 9 And sprache = 2 Then progDtext = P0009V01EngTitel0
        If i = 9 And sprache = 2 Then progEtext = P0009V01EngTitel1
        If i = 10 And sprache = 1 Then progDtext = P0010V01DeuTitel0    '--------Modul P0010001-------
        If i = 10 And sprache = 1 Then progEtext = P0010V01DeuTitel1
        If i = 10 And sprache = 2 Then progDtext = P0010V01EngTitel0
        If i = 10 And sprache = 2 Then progEtext = P0010V01EngTitel1
        If i = 11 And sprache = 1 Then progDtext = P0011V01DeuTitel0    '--------Modul P0011001-------
        If i = 11 And sprache = 1 Then progEtext = P0011V01DeuTitel1
        If i = 11 And sprache = 2 Then progDtext = P0011V01EngTitel0
        If i = 11 And sprache = 2 Then progEtext = P0011V01EngTitel1
        If i = 12 And sprache = 1 Then progDtext = P0012V01DeuTitel0    '--------Modul P0012001-------
        If i = 12 And sprache = 1 Then progEtext = P0012V01DeuTitel1
        If i = 12 And sprache = 2 Then progDtext = P0012V01EngTitel0
        If i = 12 And sprache = 2 Then progEtext = P0012V01EngTitel1
        If i = 13 And sprache = 1 Then progDtext = P0013V01DeuTitel0    '--------Modul P0013001-------
        If i = 13 And sprache = 1 Then progEtext = P0013V01DeuTitel1
        If i = 13 And sprache = 2 Then progDtext = P0013V01EngTitel0
        If i = 13 And sprache = 2 Then progEtext = P0013V01EngTitel1
        ' Code 14 is the base of the P0014 family; its variant follows in the next block.
        If i = 14 And sprache = 1 Then progDtext = P0014V01DeuTitel0    '--------Modul P0014001-------
        If i = 14 And sprache = 1 Then progEtext = P0014V01DeuTitel1
        If i = 14 And sprache = 2 Then progDtext = P0014V01EngTitel0
        If i = 14 And sprache = 2 Then progEtext = P0014V01EngTitel1
        ' Code 219 pairs with base code 14 in the P0014 family.
        If i = 219 And sprache = 1 Then progDtext = P0014V02DeuTitel0    '--------Modul P0014002-------
        If i = 219 And sprache = 1 Then progEtext = P0014V02DeuTitel1
        If i = 219 And sprache = 2 Then progDtext = P0014V02EngTitel0
        If i = 219 And sprache = 2 Then progEtext = P0014V02EngTitel1
        ' Codes 15 to 20 are single-block families.
        If i = 15 And sprache = 1 Then progDtext = P0015V01DeuTitel0    '--------Modul P0015001-------
        If i = 15 And sprache = 1 Then progEtext = P0015V01DeuTitel1
        If i = 15 And sprache = 2 Then progDtext = P0015V01EngTitel0
        If i = 15 And sprache = 2 Then progEtext = P0015V01EngTitel1
        If i = 16 And sprache = 1 Then progDtext = P0016V01DeuTitel0    '--------Modul P0016001-------
        If i = 16 And sprache = 1 Then progEtext = P0016V01DeuTitel1
        If i = 16 And sprache = 2 Then progDtext = P0016V01EngTitel0
        If i = 16 And sprache = 2 Then progEtext = P0016V01EngTitel1
        If i = 17 And sprache = 1 Then progDtext = P0017V01DeuTitel0    '--------Modul P0017001-------
        If i = 17 And sprache = 1 Then progEtext = P0017V01DeuTitel1
        If i = 17 And sprache = 2 Then progDtext = P0017V01EngTitel0
        If i = 17 And sprache = 2 Then progEtext = P0017V01EngTitel1
        If i = 18 And sprache = 1 Then progDtext = P0018V01DeuTitel0    '--------Modul P0018001-------
        If i = 18 And sprache = 1 Then progEtext = P0018V01DeuTitel1
        If i = 18 And sprache = 2 Then progDtext = P0018V01EngTitel0
        If i = 18 And sprache = 2 Then progEtext = P0018V01EngTitel1
        If i = 19 And sprache = 1 Then progDtext = P0019V01DeuTitel0    '--------Modul P0019001-------
        If i = 19 And sprache = 1 Then progEtext = P0019V01DeuTitel1
        If i = 19 And sprache = 2 Then progDtext = P0019V01EngTitel0
        If i = 19 And sprache = 2 Then progEtext = P0019V01EngTitel1
        If i = 20 And sprache = 1 Then progDtext = P0020V01DeuTitel0    '--------Modul P0020001-------
        If i = 20 And sprache = 1 Then progEtext = P0020V01DeuTitel1
        If i = 20 And sprache = 2 Then progDtext = P0020V01EngTitel0
        If i = 20 And sprache = 2 Then progEtext = P0020V01EngTitel1
        ' Code 21 is the base of the P0021 family, the first of two neighbouring families that
        ' each have three blocks.
        If i = 21 And sprache = 1 Then progDtext = P0021V01DeuTitel0    '--------Modul P0021001-------
        If i = 21 And sprache = 1 Then progEtext = P0021V01DeuTitel1
        If i = 21 And sprache = 2 Then progDtext = P0021V01EngTitel0
        If i = 21 And sprache = 2 Then progEtext = P0021V01EngTitel1
        ' Codes 212 and 217 (this block and the next) both belong to the P0021 family.
        If i = 212 And sprache = 1 Then progDtext = P0021V02DeuTitel0    '--------Modul P0021002-------
        If i = 212 And sprache = 1 Then progEtext = P0021V02DeuTitel1
        If i = 212 And sprache = 2 Then progDtext = P0021V02EngTitel0
        If i = 212 And sprache = 2 Then progEtext = P0021V02EngTitel1
        If i = 217 And sprache = 1 Then progDtext = P0021V03DeuTitel0    '--------Modul P0021003-------
        If i = 217 And sprache = 1 Then progEtext = P0021V03DeuTitel1
        If i = 217 And sprache = 2 Then progDtext = P0021V03EngTitel0
        If i = 217 And sprache = 2 Then progEtext = P0021V03EngTitel1
        ' Code 22 is the base of the P0022 family.
        If i = 22 And sprache = 1 Then progDtext = P0022V01DeuTitel0    '--------Modul P0022001-------
        If i = 22 And sprache = 1 Then progEtext = P0022V01DeuTitel1
        If i = 22 And sprache = 2 Then progDtext = P0022V01EngTitel0
        If i = 22 And sprache = 2 Then progEtext = P0022V01EngTitel1
        ' Codes 213 and 218 are the P0022 variants. They run parallel to 212 and 217 of P0021,
        ' each one higher than its counterpart.
        If i = 213 And sprache = 1 Then progDtext = P0022V02DeuTitel0    '--------Modul P0022002-------
        If i = 213 And sprache = 1 Then progEtext = P0022V02DeuTitel1
        If i = 213 And sprache = 2 Then progDtext = P0022V02EngTitel0
        If i = 213 And sprache = 2 Then progEtext = P0022V02EngTitel1
        If i = 218 And sprache = 1 Then progDtext = P0022V03DeuTitel0    '--------Modul P0022003-------
        If i = 218 And sprache = 1 Then progEtext = P0022V03DeuTitel1
        If i = 218 And sprache = 2 Then progDtext = P0022V03EngTitel0
        If i = 218 And sprache = 2 Then progEtext = P0022V03EngTitel1
        ' Code 23 has no variant blocks.
        If i = 23 And sprache = 1 Then progDtext = P0023V01DeuTitel0    '--------Modul P0023001-------
        If i = 23 And sprache = 1 Then progEtext = P0023V01DeuTitel1
        If i = 23 And sprache = 2 Then progDtext = P0023V01EngTitel0
        If i = 23 And sprache = 2 Then progEtext = P0023V01EngTitel1
        ' Code 24 is the base of the P0024 family.
        If i = 24 And sprache = 1 Then progDtext = P0024V01DeuTitel0    '--------Modul P0024001-------
        If i = 24 And sprache = 1 Then progEtext = P0024V01DeuTitel1
        If i = 24 And sprache = 2 Then progDtext = P0024V01EngTitel0
        If i = 24 And sprache = 2 Then progEtext = P0024V01EngTitel1
        ' Code 239 belongs to P0024, and code 240 two blocks below belongs to P0025: adjacent
        ' codes for adjacent families.
        If i = 239 And sprache = 1 Then progDtext = P0024V02DeuTitel0    '--------Modul P0024002-------
        If i = 239 And sprache = 1 Then progEtext = P0024V02DeuTitel1
        If i = 239 And sprache = 2 Then progDtext = P0024V02EngTitel0
        If i = 239 And sprache = 2 Then progEtext = P0024V02EngTitel1
        ' Code 25 is the base of the P0025 family.
        If i = 25 And sprache = 1 Then progDtext = P0025V01DeuTitel0    '--------Modul P0025001-------
        If i = 25 And sprache = 1 Then progEtext = P0025V01DeuTitel1
        If i = 25 And sprache = 2 Then progDtext = P0025V01EngTitel0
        If i = 25 And sprache = 2 Then progEtext = P0025V01EngTitel1
        If i = 240 And sprache = 1 Then progDtext = P0025V02DeuTitel0    '--------Modul P0025002-------
        If i = 240 And sprache = 1 Then progEtext = P0025V02DeuTitel1
        If i = 240 And sprache = 2 Then progDtext = P0025V02EngTitel0
        If i = 240 And sprache = 2 Then progEtext = P0025V02EngTitel1
        ' Code 26 has no variant blocks.
        If i = 26 And sprache = 1 Then progDtext = P0026V01DeuTitel0    '--------Modul P0026001-------
        If i = 26 And sprache = 1 Then progEtext = P0026V01DeuTitel1
        If i = 26 And sprache = 2 Then progDtext = P0026V01EngTitel0
        If i = 26 And sprache = 2 Then progEtext = P0026V01EngTitel1
        ' Code 27 is the base of the P0027 family.
        If i = 27 And sprache = 1 Then progDtext = P0027V01DeuTitel0    '--------Modul P0027001-------
        If i = 27 And sprache = 1 Then progEtext = P0027V01DeuTitel1
        If i = 27 And sprache = 2 Then progDtext = P0027V01EngTitel0
        If i = 27 And sprache = 2 Then progEtext = P0027V01EngTitel1
        ' Codes 202 and 222 are the P0027 variants. The matching P0028 variants use 207 and 223,
        ' so neighbouring families do not share one pattern of code offsets.
        If i = 202 And sprache = 1 Then progDtext = P0027V02DeuTitel0    '--------Modul P0027002-------
        If i = 202 And sprache = 1 Then progEtext = P0027V02DeuTitel1
        If i = 202 And sprache = 2 Then progDtext = P0027V02EngTitel0
        If i = 202 And sprache = 2 Then progEtext = P0027V02EngTitel1
        If i = 222 And sprache = 1 Then progDtext = P0027V03DeuTitel0    '--------Modul P0027003-------
        If i = 222 And sprache = 1 Then progEtext = P0027V03DeuTitel1
        If i = 222 And sprache = 2 Then progDtext = P0027V03EngTitel0
        If i = 222 And sprache = 2 Then progEtext = P0027V03EngTitel1
        ' Code 28 is the base of the P0028 family.
        If i = 28 And sprache = 1 Then progDtext = P0028V01DeuTitel0    '--------Modul P0028001-------
        If i = 28 And sprache = 1 Then progEtext = P0028V01DeuTitel1
        If i = 28 And sprache = 2 Then progDtext = P0028V01EngTitel0
        If i = 28 And sprache = 2 Then progEtext = P0028V01EngTitel1
        ' Code 207 is the first P0028 variant.
        If i = 207 And sprache = 1 Then progDtext = P0028V02DeuTitel0    '--------Modul P0028002-------
        If i = 207 And sprache = 1 Then progEtext = P0028V02DeuTitel1
        If i = 207 And sprache = 2 Then progDtext = P0028V02EngTitel0
        If i = 207 And sprache = 2 Then progEtext = P0028V02EngTitel1
        ' Code 223 is the second P0028 variant, one above the 222 used by P0027.
        If i = 223 And sprache = 1 Then progDtext = P0028V03DeuTitel0    '--------Modul P0028003-------
        If i = 223 And sprache = 1 Then progEtext = P0028V03DeuTitel1
        If i = 223 And sprache = 2 Then progDtext = P0028V03EngTitel0
        If i = 223 And sprache = 2 Then progEtext = P0028V03EngTitel1
        ' Codes 29 to 34 are single-block families.
        If i = 29 And sprache = 1 Then progDtext = P0029V01DeuTitel0    '--------Modul P0029001-------
        If i = 29 And sprache = 1 Then progEtext = P0029V01DeuTitel1
        If i = 29 And sprache = 2 Then progDtext = P0029V01EngTitel0
        If i = 29 And sprache = 2 Then progEtext = P0029V01EngTitel1
        If i = 30 And sprache = 1 Then progDtext = P0030V01DeuTitel0    '--------Modul P0030001-------
        If i = 30 And sprache = 1 Then progEtext = P0030V01DeuTitel1
        If i = 30 And sprache = 2 Then progDtext = P0030V01EngTitel0
        If i = 30 And sprache = 2 Then progEtext = P0030V01EngTitel1
        If i = 31 And sprache = 1 Then progDtext = P0031V01DeuTitel0    '--------Modul P0031001-------
        If i = 31 And sprache = 1 Then progEtext = P0031V01DeuTitel1
        If i = 31 And sprache = 2 Then progDtext = P0031V01EngTitel0
        If i = 31 And sprache = 2 Then progEtext = P0031V01EngTitel1
        If i = 32 And sprache = 1 Then progDtext = P0032V01DeuTitel0    '--------Modul P0032001-------
        If i = 32 And sprache = 1 Then progEtext = P0032V01DeuTitel1
        If i = 32 And sprache = 2 Then progDtext = P0032V01EngTitel0
        If i = 32 And sprache = 2 Then progEtext = P0032V01EngTitel1
        If i = 33 And sprache = 1 Then progDtext = P0033V01DeuTitel0     '--------Modul P0033001-------
        If i = 33 And sprache = 1 Then progEtext = P0033V01DeuTitel1
        If i = 33 And sprache = 2 Then progDtext = P0033V01EngTitel0
        If i = 33 And sprache = 2 Then progEtext = P0033V01EngTitel1
        If i = 34 And sprache = 1 Then progDtext = P0034V01DeuTitel0    '--------Modul P0034001-------
        If i = 34 And sprache = 1 Then progEtext = P0034V01DeuTitel1
        If i = 34 And sprache = 2 Then progDtext = P0034V01EngTitel0
        If i = 34 And sprache = 2 Then progEtext = P0034V01EngTitel1
        ' Code 35 is the base of the P0035 family.
        If i = 35 And sprache = 1 Then progDtext = P0035V01DeuTitel0     '--------Modul P0035001-------
        If i = 35 And sprache = 1 Then progEtext = P0035V01DeuTitel1
        If i = 35 And sprache = 2 Then progDtext = P0035V01EngTitel0
        If i = 35 And sprache = 2 Then progEtext = P0035V01EngTitel1
        ' Code 231 is the P0035 variant. The variants of P0035 to P0039 use 231, 229, 228, 230 and
        ' 232, which are out of order relative to their families.
        If i = 231 And sprache = 1 Then progDtext = P0035V02DeuTitel0   '--------Modul P0035002-------
        If i = 231 And sprache = 1 Then progEtext = P0035V02DeuTitel1
        If i = 231 And sprache = 2 Then progDtext = P0035V02EngTitel0
        If i = 231 And sprache = 2 Then progEtext = P0035V02EngTitel1
        ' Code 36 is the base of the P0036 family.
        If i = 36 And sprache = 1 Then progDtext = P0036V01DeuTitel0     '--------Modul P0036001-------
        If i = 36 And sprache = 1 Then progEtext = P0036V01DeuTitel1
        If i = 36 And sprache = 2 Then progDtext = P0036V01EngTitel0
        If i = 36 And sprache = 2 Then progEtext = P0036V01EngTitel1
        ' Code 229 belongs to P0036.
        If i = 229 And sprache = 1 Then progDtext = P0036V02DeuTitel0   '--------Modul P0036002-------
        If i = 229 And sprache = 1 Then progEtext = P0036V02DeuTitel1
        If i = 229 And sprache = 2 Then progDtext = P0036V02EngTitel0
        If i = 229 And sprache = 2 Then progEtext = P0036V02EngTitel1
        If i = 37 And sprache = 1 Then progDtext = P0037V01DeuTitel0     '--------Modul P0037001-------
        If i = 37 And sprache = 1 Then progEtext = P0037V01DeuTitel1
        If i = 37 And sprache = 2 Then progDtext = P0037V01EngTitel0
        If i = 37 And sprache = 2 Then progEtext = P0037V01EngTitel1
        ' Code 228 belongs to P0037 and is the lowest of the five codes shared out among P0035 to
        ' P0039.
        If i = 228 And sprache = 1 Then progDtext = P0037V02DeuTitel0   '--------Modul P0037002-------
        If i = 228 And sprache = 1 Then progEtext = P0037V02DeuTitel1
        If i = 228 And sprache = 2 Then progDtext = P0037V02EngTitel0
        If i = 228 And sprache = 2 Then progEtext = P0037V02EngTitel1
        If i = 38 And sprache = 1 Then progDtext = P0038V01DeuTitel0     '--------Modul P0038001-------
        If i = 38 And sprache = 1 Then progEtext = P0038V01DeuTitel1
        If i = 38 And sprache = 2 Then progDtext = P0038V01EngTitel0
        If i = 38 And sprache = 2 Then progEtext = P0038V01EngTitel1
        ' Code 230 belongs to P0038.
        If i = 230 And sprache = 1 Then progDtext = P0038V02DeuTitel0   '--------Modul P0038002-------
        If i = 230 And sprache = 1 Then progEtext = P0038V02DeuTitel1
        If i = 230 And sprache = 2 Then progDtext = P0038V02EngTitel0
        If i = 230 And sprache = 2 Then progEtext = P0038V02EngTitel1
        If i = 39 And sprache = 1 Then progDtext = P0039V01DeuTitel0     '--------Modul P0039001-------
        If i = 39 And sprache = 1 Then progEtext = P0039V01DeuTitel1
        If i = 39 And sprache = 2 Then progDtext = P0039V01EngTitel0
        If i = 39 And sprache = 2 Then progEtext = P0039V01EngTitel1
        ' Code 232 belongs to P0039.
        If i = 232 And sprache = 1 Then progDtext = P0039V02DeuTitel0   '--------Modul P0039002-------
        If i = 232 And sprache = 1 Then progEtext = P0039V02DeuTitel1
        If i = 232 And sprache = 2 Then progDtext = P0039V02EngTitel0
        If i = 232 And sprache = 2 Then progEtext = P0039V02EngTitel1
        ' Code 40 is the base of the P0040 family.
        If i = 40 And sprache = 1 Then progDtext = P0040V01DeuTitel0     '--------Modul P0040001-------
        If i = 40 And sprache = 1 Then progEtext = P0040V01DeuTitel1
        If i = 40 And sprache = 2 Then progDtext = P0040V01EngTitel0
        If i = 40 And sprache = 2 Then progEtext = P0040V01EngTitel1
        ' Code 220 belongs to P0040.
        If i = 220 And sprache = 1 Then progDtext = P0040V02DeuTitel0   '--------Modul P0040002-------
        If i = 220 And sprache = 1 Then progEtext = P0040V02DeuTitel1
        If i = 220 And sprache = 2 Then progDtext = P0040V02EngTitel0
        If i = 220 And sprache = 2 Then progEtext = P0040V02EngTitel1
        ' Codes 41 to 43 are single-block families.
        If i = 41 And sprache = 1 Then progDtext = P0041V01DeuTitel0     '--------Modul P0041001-------
        If i = 41 And sprache = 1 Then progEtext = P0041V01DeuTitel1
        If i = 41 And sprache = 2 Then progDtext = P0041V01EngTitel0
        If i = 41 And sprache = 2 Then progEtext = P0041V01EngTitel1
        If i = 42 And sprache = 1 Then progDtext = P0042V01DeuTitel0     '--------Modul P0042001-------
        If i = 42 And sprache = 1 Then progEtext = P0042V01DeuTitel1
        If i = 42 And sprache = 2 Then progDtext = P0042V01EngTitel0
        If i = 42 And sprache = 2 Then progEtext = P0042V01EngTitel1
        If i = 43 And sprache = 1 Then progDtext = P0043V01DeuTitel0     '--------Modul P0043001-------
        If i = 43 And sprache = 1 Then progEtext = P0043V01DeuTitel1
        If i = 43 And sprache = 2 Then progDtext = P0043V01EngTitel0
        If i = 43 And sprache = 2 Then progEtext = P0043V01EngTitel1
        If i = 44 And sprache = 1 Then progDtext = P0044V01DeuTitel0     '--------Modul P0044001-------
        If i = 44 And sprache = 1 Then progEtext = P0044V01DeuTitel1
        If i = 44 And sprache = 2 Then progDtext = P0044V01EngTitel0
        If i = 44 And sprache = 2 Then progEtext = P0044V01EngTitel1
        ' Codes 233 to 236 go to P0044, P0046, P0047 and P0048 in that order, a run of variant
        ' codes that does follow family order.
        If i = 233 And sprache = 1 Then progDtext = P0044V02DeuTitel0   '--------Modul P0044002-------
        If i = 233 And sprache = 1 Then progEtext = P0044V02DeuTitel1
        If i = 233 And sprache = 2 Then progDtext = P0044V02EngTitel0
        If i = 233 And sprache = 2 Then progEtext = P0044V02EngTitel1
        ' Code 45 has no variant, which is why code 234 is the next variant and belongs to P0046.
        If i = 45 And sprache = 1 Then progDtext = P0045V01DeuTitel0     '--------Modul P0045001-------
        If i = 45 And sprache = 1 Then progEtext = P0045V01DeuTitel1
        If i = 45 And sprache = 2 Then progDtext = P0045V01EngTitel0
        If i = 45 And sprache = 2 Then progEtext = P0045V01EngTitel1
        If i = 46 And sprache = 1 Then progDtext = P0046V01DeuTitel0     '--------Modul P0046001-------
        If i = 46 And sprache = 1 Then progEtext = P0046V01DeuTitel1
        If i = 46 And sprache = 2 Then progDtext = P0046V01EngTitel0
        If i = 46 And sprache = 2 Then progEtext = P0046V01EngTitel1
        If i = 234 And sprache = 1 Then progDtext = P0046V02DeuTitel0   '--------Modul P0046002-------
        If i = 234 And sprache = 1 Then progEtext = P0046V02DeuTitel1
        If i = 234 And sprache = 2 Then progDtext = P0046V02EngTitel0
        If i = 234 And sprache = 2 Then progEtext = P0046V02EngTitel1
        If i = 47 And sprache = 1 Then progDtext = P0047V01DeuTitel0     '--------Modul P0047001-------
        If i = 47 And sprache = 1 Then progEtext = P0047V01DeuTitel1
        If i = 47 And sprache = 2 Then progDtext = P0047V01EngTitel0
        If i = 47 And sprache = 2 Then progEtext = P0047V01EngTitel1
        If i = 235 And sprache = 1 Then progDtext = P0047V02DeuTitel0   '--------Modul P0047002-------
        If i = 235 And sprache = 1 Then progEtext = P0047V02DeuTitel1
        If i = 235 And sprache = 2 Then progDtext = P0047V02EngTitel0
        If i = 235 And sprache = 2 Then progEtext = P0047V02EngTitel1
        ' Code 48 is the base of the P0048 family, the last family of the 233 to 236 run.
        If i = 48 And sprache = 1 Then progDtext = P0048V01DeuTitel0     '--------Modul P0048001-------
        If i = 48 And sprache = 1 Then progEtext = P0048V01DeuTitel1
        If i = 48 And sprache = 2 Then progDtext = P0048V01EngTitel0
        If i = 48 And sprache = 2 Then progEtext = P0048V01EngTitel1
        If i = 236 And sprache = 1 Then progDtext = P0048V02DeuTitel0   '--------Modul P0048002-------
        If i = 236 And sprache = 1 Then progEtext = P0048V02DeuTitel1
        If i = 236 And sprache = 2 Then progDtext = P0048V02EngTitel0
        If i = 236 And sprache = 2 Then progEtext = P0048V02EngTitel1
        If i = 49 And sprache = 1 Then progDtext = P0049V01DeuTitel0     '--------Modul P0049001-------
        If i = 49 And sprache = 1 Then progEtext = P0049V01DeuTitel1
        If i = 49 And sprache = 2 Then progDtext = P0049V01EngTitel0
        If i = 49 And sprache = 2 Then progEtext = P0049V01EngTitel1
        ' Code 241 belongs to the P0049 family.
        If i = 241 And sprache = 1 Then progDtext = P0049V02DeuTitel0   '--------Modul P0049002-------
        If i = 241 And sprache = 1 Then progEtext = P0049V02DeuTitel1
        If i = 241 And sprache = 2 Then progDtext = P0049V02EngTitel0
        If i = 241 And sprache = 2 Then progEtext = P0049V02EngTitel1
        If i = 50 And sprache = 1 Then progDtext = P0050V01DeuTitel0     '--------Modul P0050001-------
        If i = 50 And sprache = 1 Then progEtext = P0050V01DeuTitel1
        If i = 50 And sprache = 2 Then progDtext = P0050V01EngTitel0
        If i = 50 And sprache = 2 Then progEtext = P0050V01EngTitel1
        ' Code 200, the lowest variant code, belongs to P0050 and not to the first family in the
        ' table.
        If i = 200 And sprache = 1 Then progDtext = P0050V02DeuTitel0   '--------Modul P0050002-------
        If i = 200 And sprache = 1 Then progEtext = P0050V02DeuTitel1
        If i = 200 And sprache = 2 Then progDtext = P0050V02EngTitel0
        If i = 200 And sprache = 2 Then progEtext = P0050V02EngTitel1
        ' Codes 51 to 54 are single-block families.
        If i = 51 And sprache = 1 Then progDtext = P0051V01DeuTitel0     '--------Modul P0051001-------
        If i = 51 And sprache = 1 Then progEtext = P0051V01DeuTitel1
        If i = 51 And sprache = 2 Then progDtext = P0051V01EngTitel0
        If i = 51 And sprache = 2 Then progEtext = P0051V01EngTitel1
        If i = 52 And sprache = 1 Then progDtext = P0052V01DeuTitel0     '--------Modul P0052001-------
        If i = 52 And sprache = 1 Then progEtext = P0052V01DeuTitel1
        If i = 52 And sprache = 2 Then progDtext = P0052V01EngTitel0
        If i = 52 And sprache = 2 Then progEtext = P0052V01EngTitel1
        If i = 53 And sprache = 1 Then progDtext = P0053V01DeuTitel0     '--------Modul P0053001-------
        If i = 53 And sprache = 1 Then progEtext = P0053V01DeuTitel1
        If i = 53 And sprache = 2 Then progDtext = P0053V01EngTitel0
        If i = 53 And sprache = 2 Then progEtext = P0053V01EngTitel1
        If i = 54 And sprache = 1 Then progDtext = P0054V01DeuTitel0     '--------Modul P0054001-------
        If i = 54 And sprache = 1 Then progEtext = P0054V01DeuTitel1
        If i = 54 And sprache = 2 Then progDtext = P0054V01EngTitel0
        If i = 54 And sprache = 2 Then progEtext = P0054V01EngTitel1
        If i = 55 And sprache = 1 Then progDtext = P0055V01DeuTitel0     '--------Modul P0055001-------
        If i = 55 And sprache = 1 Then progEtext = P0055V01DeuTitel1
        If i = 55 And sprache = 2 Then progDtext = P0055V01EngTitel0
        If i = 55 And sprache = 2 Then progEtext = P0055V01EngTitel1
        ' Code 237 belongs to P0055 and continues the run 233 to 236 used by P0044 to P0048.
        If i = 237 And sprache = 1 Then progDtext = P0055V02DeuTitel0   '--------Modul P0055002-------
        If i = 237 And sprache = 1 Then progEtext = P0055V02DeuTitel1
        If i = 237 And sprache = 2 Then progDtext = P0055V02EngTitel0
        If i = 237 And sprache = 2 Then progEtext = P0055V02EngTitel1
        If i = 56 And sprache = 1 Then progDtext = P0056V01DeuTitel0     '--------Modul P0056001-------
        If i = 56 And sprache = 1 Then progEtext = P0056V01DeuTitel1
        If i = 56 And sprache = 2 Then progDtext = P0056V01EngTitel0
        If i = 56 And sprache = 2 Then progEtext = P0056V01EngTitel1
        ' Code 247 is the highest code below 900 that has a block. A field from '0248' to '0899'
        ' therefore falls through every test and gives an empty title.
        If i = 247 And sprache = 1 Then progDtext = P0056V02DeuTitel0   '--------Modul P0056002-------
        If i = 247 And sprache = 1 Then progEtext = P0056V02DeuTitel1
        If i = 247 And sprache = 2 Then progDtext = P0056V02EngTitel0
        If i = 247 And sprache = 2 Then progEtext = P0056V02EngTitel1
        If i = 57 And sprache = 1 Then progDtext = P0057V01DeuTitel0     '--------Modul P0057001-------
        If i = 57 And sprache = 1 Then progEtext = P0057V01DeuTitel1
        If i = 57 And sprache = 2 Then progDtext = P0057V01EngTitel0
        If i = 57 And sprache = 2 Then progEtext = P0057V01EngTitel1
        ' Code 209 belongs to P0057.
        If i = 209 And sprache = 1 Then progDtext = P0057V02DeuTitel0   '--------Modul P0057002-------
        If i = 209 And sprache = 1 Then progEtext = P0057V02DeuTitel1
        If i = 209 And sprache = 2 Then progDtext = P0057V02EngTitel0
        If i = 209 And sprache = 2 Then progEtext = P0057V02EngTitel1
        ' Codes 58 to 68 are single-block families, checked in ascending order.
        If i = 58 And sprache = 1 Then progDtext = P0058V01DeuTitel0     '--------Modul P0058001-------
        If i = 58 And sprache = 1 Then progEtext = P0058V01DeuTitel1
        If i = 58 And sprache = 2 Then progDtext = P0058V01EngTitel0
        If i = 58 And sprache = 2 Then progEtext = P0058V01EngTitel1
        If i = 59 And sprache = 1 Then progDtext = P0059V01DeuTitel0     '--------Modul P0059001-------
        If i = 59 And sprache = 1 Then progEtext = P0059V01DeuTitel1
        If i = 59 And sprache = 2 Then progDtext = P0059V01EngTitel0
        If i = 59 And sprache = 2 Then progEtext = P0059V01EngTitel1
        If i = 60 And sprache = 1 Then progDtext = P0060V01DeuTitel0     '--------Modul P0060001-------
        If i = 60 And sprache = 1 Then progEtext = P0060V01DeuTitel1
        If i = 60 And sprache = 2 Then progDtext = P0060V01EngTitel0
        If i = 60 And sprache = 2 Then progEtext = P0060V01EngTitel1
        If i = 61 And sprache = 1 Then progDtext = P0061V01DeuTitel0     '--------Modul P0061001-------
        If i = 61 And sprache = 1 Then progEtext = P0061V01DeuTitel1
        If i = 61 And sprache = 2 Then progDtext = P0061V01EngTitel0
        If i = 61 And sprache = 2 Then progEtext = P0061V01EngTitel1
        If i = 62 And sprache = 1 Then progDtext = P0062V01DeuTitel0     '--------Modul P0062001-------
        If i = 62 And sprache = 1 Then progEtext = P0062V01DeuTitel1
        If i = 62 And sprache = 2 Then progDtext = P0062V01EngTitel0
        If i = 62 And sprache = 2 Then progEtext = P0062V01EngTitel1
        If i = 63 And sprache = 1 Then progDtext = P0063V01DeuTitel0     '--------Modul P0063001-------
        If i = 63 And sprache = 1 Then progEtext = P0063V01DeuTitel1
        If i = 63 And sprache = 2 Then progDtext = P0063V01EngTitel0
        If i = 63 And sprache = 2 Then progEtext = P0063V01EngTitel1
        If i = 64 And sprache = 1 Then progDtext = P0064V01DeuTitel0     '--------Modul P0064001-------
        If i = 64 And sprache = 1 Then progEtext = P0064V01DeuTitel1
        If i = 64 And sprache = 2 Then progDtext = P0064V01EngTitel0
        If i = 64 And sprache = 2 Then progEtext = P0064V01EngTitel1
        If i = 65 And sprache = 1 Then progDtext = P0065V01DeuTitel0     '--------Modul P0065001-------
        If i = 65 And sprache = 1 Then progEtext = P0065V01DeuTitel1
        If i = 65 And sprache = 2 Then progDtext = P0065V01EngTitel0
        If i = 65 And sprache = 2 Then progEtext = P0065V01EngTitel1
        If i = 66 And sprache = 1 Then progDtext = P0066V01DeuTitel0     '--------Modul P0066001-------
        If i = 66 And sprache = 1 Then progEtext = P0066V01DeuTitel1
        If i = 66 And sprache = 2 Then progDtext = P0066V01EngTitel0
        If i = 66 And sprache = 2 Then progEtext = P0066V01EngTitel1
        If i = 67 And sprache = 1 Then progDtext = P0067V01DeuTitel0     '--------Modul P0067001-------
        If i = 67 And sprache = 1 Then progEtext = P0067V01DeuTitel1
        If i = 67 And sprache = 2 Then progDtext = P0067V01EngTitel0
        If i = 67 And sprache = 2 Then progEtext = P0067V01EngTitel1
        If i = 68 And sprache = 1 Then progDtext = P0068V01DeuTitel0     '--------Modul P0068001-------
        If i = 68 And sprache = 1 Then progEtext = P0068V01DeuTitel1
        If i = 68 And sprache = 2 Then progDtext = P0068V01EngTitel0
        If i = 68 And sprache = 2 Then progEtext = P0068V01EngTitel1
        ' Code 69 is the base of the P0069 family, which has three blocks.
        If i = 69 And sprache = 1 Then progDtext = P0069V01DeuTitel0     '--------Modul P0069001-------
        If i = 69 And sprache = 1 Then progEtext = P0069V01DeuTitel1
        If i = 69 And sprache = 2 Then progDtext = P0069V01EngTitel0
        If i = 69 And sprache = 2 Then progEtext = P0069V01EngTitel1
        ' Codes 224 and 227 are both P0069 variants; codes 225 and 226, which lie between them,
        ' belong to P0080 and P0100.
        If i = 224 And sprache = 1 Then progDtext = P0069V02DeuTitel0   '--------Modul P0069002-------
        If i = 224 And sprache = 1 Then progEtext = P0069V02DeuTitel1
        If i = 224 And sprache = 2 Then progDtext = P0069V02EngTitel0
        If i = 224 And sprache = 2 Then progEtext = P0069V02EngTitel1
        If i = 227 And sprache = 1 Then progDtext = P0069V03DeuTitel0   '--------Modul P0069003-------
        If i = 227 And sprache = 1 Then progEtext = P0069V03DeuTitel1
        If i = 227 And sprache = 2 Then progDtext = P0069V03EngTitel0
        If i = 227 And sprache = 2 Then progEtext = P0069V03EngTitel1
        ' Code 70 is the base of the P0070 family.
        If i = 70 And sprache = 1 Then progDtext = P0070V01DeuTitel0     '--------Modul P0070001-------
        If i = 70 And sprache = 1 Then progEtext = P0070V01DeuTitel1
        If i = 70 And sprache = 2 Then progDtext = P0070V01EngTitel0
        If i = 70 And sprache = 2 Then progEtext = P0070V01EngTitel1
        ' Code 246 belongs to P0070.
        If i = 246 And sprache = 1 Then progDtext = P0070V02DeuTitel0   '--------Modul P0070002-------
        If i = 246 And sprache = 1 Then progEtext = P0070V02DeuTitel1
        If i = 246 And sprache = 2 Then progDtext = P0070V02EngTitel0
        If i = 246 And sprache = 2 Then progEtext = P0070V02EngTitel1
        ' Codes 71 to 74 are single-block families.
        If i = 71 And sprache = 1 Then progDtext = P0071V01DeuTitel0     '--------Modul P0071001-------
        If i = 71 And sprache = 1 Then progEtext = P0071V01DeuTitel1
        If i = 71 And sprache = 2 Then progDtext = P0071V01EngTitel0
        If i = 71 And sprache = 2 Then progEtext = P0071V01EngTitel1
        If i = 72 And sprache = 1 Then progDtext = P0072V01DeuTitel0     '--------Modul P0072001-------
        If i = 72 And sprache = 1 Then progEtext = P0072V01DeuTitel1
        If i = 72 And sprache = 2 Then progDtext = P0072V01EngTitel0
        If i = 72 And sprache = 2 Then progEtext = P0072V01EngTitel1
        If i = 73 And sprache = 1 Then progDtext = P0073V01DeuTitel0     '--------Modul P0073001-------
        If i = 73 And sprache = 1 Then progEtext = P0073V01DeuTitel1
        If i = 73 And sprache = 2 Then progDtext = P0073V01EngTitel0
        If i = 73 And sprache = 2 Then progEtext = P0073V01EngTitel1
        If i = 74 And sprache = 1 Then progDtext = P0074V01DeuTitel0     '--------Modul P0074001-------
        If i = 74 And sprache = 1 Then progEtext = P0074V01DeuTitel1
        If i = 74 And sprache = 2 Then progDtext = P0074V01EngTitel0
        If i = 74 And sprache = 2 Then progEtext = P0074V01EngTitel1
        If i = 75 And sprache = 1 Then progDtext = P0075V01DeuTitel0     '--------Modul P0075001-------
        If i = 75 And sprache = 1 Then progEtext = P0075V01DeuTitel1
        If i = 75 And sprache = 2 Then progDtext = P0075V01EngTitel0
        If i = 75 And sprache = 2 Then progEtext = P0075V01EngTitel1
        ' Code 244 belongs to P0075, and 242 two blocks below belongs to P0076, so these two
        ' variant codes run opposite to their families.
        If i = 244 And sprache = 1 Then progDtext = P0075V02DeuTitel0   '--------Modul P0075002-------
        If i = 244 And sprache = 1 Then progEtext = P0075V02DeuTitel1
        If i = 244 And sprache = 2 Then progDtext = P0075V02EngTitel0
        If i = 244 And sprache = 2 Then progEtext = P0075V02EngTitel1
        If i = 76 And sprache = 1 Then progDtext = P0076V01DeuTitel0     '--------Modul P0076001-------
        If i = 76 And sprache = 1 Then progEtext = P0076V01DeuTitel1
        If i = 76 And sprache = 2 Then progDtext = P0076V01EngTitel0
        If i = 76 And sprache = 2 Then progEtext = P0076V01EngTitel1
        If i = 242 And sprache = 1 Then progDtext = P0076V02DeuTitel0   '--------Modul P0076002-------
        If i = 242 And sprache = 1 Then progEtext = P0076V02DeuTitel1
        If i = 242 And sprache = 2 Then progDtext = P0076V02EngTitel0
        If i = 242 And sprache = 2 Then progEtext = P0076V02EngTitel1
        ' Codes 77 to 79 are single-block families.
        If i = 77 And sprache = 1 Then progDtext = P0077V01DeuTitel0     '--------Modul P0077001-------
        If i = 77 And sprache = 1 Then progEtext = P0077V01DeuTitel1
        If i = 77 And sprache = 2 Then progDtext = P0077V01EngTitel0
        If i = 77 And sprache = 2 Then progEtext = P0077V01EngTitel1
        If i = 78 And sprache = 1 Then progDtext = P0078V01DeuTitel0     '--------Modul P0078001-------
        If i = 78 And sprache = 1 Then progEtext = P0078V01DeuTitel1
        If i = 78 And sprache = 2 Then progDtext = P0078V01EngTitel0
        If i = 78 And sprache = 2 Then progEtext = P0078V01EngTitel1
        If i = 79 And sprache = 1 Then progDtext = P0079V01DeuTitel0     '--------Modul P0079001-------
        If i = 79 And sprache = 1 Then progEtext = P0079V01DeuTitel1
        If i = 79 And sprache = 2 Then progDtext = P0079V01EngTitel0
        If i = 79 And sprache = 2 Then progEtext = P0079V01EngTitel1
        If i = 80 And sprache = 1 Then progDtext = P0080V01DeuTitel0     '--------Modul P0080001-------
        If i = 80 And sprache = 1 Then progEtext = P0080V01DeuTitel1
        If i = 80 And sprache = 2 Then progDtext = P0080V01EngTitel0
        If i = 80 And sprache = 2 Then progEtext = P0080V01EngTitel1
        ' Code 225 belongs to P0080.
        If i = 225 And sprache = 1 Then progDtext = P0080V02DeuTitel0   '--------Modul P0080002-------
        If i = 225 And sprache = 1 Then progEtext = P0080V02DeuTitel1
        If i = 225 And sprache = 2 Then progDtext = P0080V02EngTitel0
        If i = 225 And sprache = 2 Then progEtext = P0080V02EngTitel1
        If i = 81 And sprache = 1 Then progDtext = P0081V01DeuTitel0     '--------Modul P0081001-------
        If i = 81 And sprache = 1 Then progEtext = P0081V01DeuTitel1
        If i = 81 And sprache = 2 Then progDtext = P0081V01EngTitel0
        If i = 81 And sprache = 2 Then progEtext = P0081V01EngTitel1
        If i = 82 And sprache = 1 Then progDtext = P0082V01DeuTitel0     '--------Modul P0082001-------
        If i = 82 And sprache = 1 Then progEtext = P0082V01DeuTitel1
        If i = 82 And sprache = 2 Then progDtext = P0082V01EngTitel0
        If i = 82 And sprache = 2 Then progEtext = P0082V01EngTitel1
        ' Code 216 belongs to P0082.
        If i = 216 And sprache = 1 Then progDtext = P0082V02DeuTitel0   '--------Modul P0082002-------
        If i = 216 And sprache = 1 Then progEtext = P0082V02DeuTitel1
        If i = 216 And sprache = 2 Then progDtext = P0082V02EngTitel0
        If i = 216 And sprache = 2 Then progEtext = P0082V02EngTitel1
        ' Codes 83 to 86 are single-block families.
        If i = 83 And sprache = 1 Then progDtext = P0083V01DeuTitel0     '--------Modul P0083001-------
        If i = 83 And sprache = 1 Then progEtext = P0083V01DeuTitel1
        If i = 83 And sprache = 2 Then progDtext = P0083V01EngTitel0
        If i = 83 And sprache = 2 Then progEtext = P0083V01EngTitel1
        If i = 84 And sprache = 1 Then progDtext = P0084V01DeuTitel0     '--------Modul P0084001-------
        If i = 84 And sprache = 1 Then progEtext = P0084V01DeuTitel1
        If i = 84 And sprache = 2 Then progDtext = P0084V01EngTitel0
        If i = 84 And sprache = 2 Then progEtext = P0084V01EngTitel1
        If i = 85 And sprache = 1 Then progDtext = P0085V01DeuTitel0     '--------Modul P0085001-------
        If i = 85 And sprache = 1 Then progEtext = P0085V01DeuTitel1
        If i = 85 And sprache = 2 Then progDtext = P0085V01EngTitel0
        If i = 85 And sprache = 2 Then progEtext = P0085V01EngTitel1
        If i = 86 And sprache = 1 Then progDtext = P0086V01DeuTitel0     '--------Modul P0086001-------
        If i = 86 And sprache = 1 Then progEtext = P0086V01DeuTitel1
        If i = 86 And sprache = 2 Then progDtext = P0086V01EngTitel0
        If i = 86 And sprache = 2 Then progEtext = P0086V01EngTitel1
        If i = 87 And sprache = 1 Then progDtext = P0087V01DeuTitel0     '--------Modul P0087001-------
        If i = 87 And sprache = 1 Then progEtext = P0087V01DeuTitel1
        If i = 87 And sprache = 2 Then progDtext = P0087V01EngTitel0
        If i = 87 And sprache = 2 Then progEtext = P0087V01EngTitel1
        ' Code 214 belongs to P0087.
        If i = 214 And sprache = 1 Then progDtext = P0087V02DeuTitel0   '--------Modul P0087002-------
        If i = 214 And sprache = 1 Then progEtext = P0087V02DeuTitel1
        If i = 214 And sprache = 2 Then progDtext = P0087V02EngTitel0
        If i = 214 And sprache = 2 Then progEtext = P0087V02EngTitel1
        ' Codes 88 to 99 are single-block families, running straight up to the base code 100.
        If i = 88 And sprache = 1 Then progDtext = P0088V01DeuTitel0     '--------Modul P0088001-------
        If i = 88 And sprache = 1 Then progEtext = P0088V01DeuTitel1
        If i = 88 And sprache = 2 Then progDtext = P0088V01EngTitel0
        If i = 88 And sprache = 2 Then progEtext = P0088V01EngTitel1
        If i = 89 And sprache = 1 Then progDtext = P0089V01DeuTitel0     '--------Modul P0089001-------
        If i = 89 And sprache = 1 Then progEtext = P0089V01DeuTitel1
        If i = 89 And sprache = 2 Then progDtext = P0089V01EngTitel0
        If i = 89 And sprache = 2 Then progEtext = P0089V01EngTitel1
        If i = 90 And sprache = 1 Then progDtext = P0090V01DeuTitel0     '--------Modul P0090001-------
        If i = 90 And sprache = 1 Then progEtext = P0090V01DeuTitel1
        If i = 90 And sprache = 2 Then progDtext = P0090V01EngTitel0
        If i = 90 And sprache = 2 Then progEtext = P0090V01EngTitel1
        If i = 91 And sprache = 1 Then progDtext = P0091V01DeuTitel0     '--------Modul P0091001-------
        If i = 91 And sprache = 1 Then progEtext = P0091V01DeuTitel1
        If i = 91 And sprache = 2 Then progDtext = P0091V01EngTitel0
        If i = 91 And sprache = 2 Then progEtext = P0091V01EngTitel1
        If i = 92 And sprache = 1 Then progDtext = P0092V01DeuTitel0     '--------Modul P0092001-------
        If i = 92 And sprache = 1 Then progEtext = P0092V01DeuTitel1
        If i = 92 And sprache = 2 Then progDtext = P0092V01EngTitel0
        If i = 92 And sprache = 2 Then progEtext = P0092V01EngTitel1
        If i = 93 And sprache = 1 Then progDtext = P0093V01DeuTitel0     '--------Modul P0093001-------
        If i = 93 And sprache = 1 Then progEtext = P0093V01DeuTitel1
        If i = 93 And sprache = 2 Then progDtext = P0093V01EngTitel0
        If i = 93 And sprache = 2 Then progEtext = P0093V01EngTitel1
        If i = 94 And sprache = 1 Then progDtext = P0094V01DeuTitel0     '--------Modul P0094001-------
        If i = 94 And sprache = 1 Then progEtext = P0094V01DeuTitel1
        If i = 94 And sprache = 2 Then progDtext = P0094V01EngTitel0
        If i = 94 And sprache = 2 Then progEtext = P0094V01EngTitel1
        If i = 95 And sprache = 1 Then progDtext = P0095V01DeuTitel0     '--------Modul P0095001-------
        If i = 95 And sprache = 1 Then progEtext = P0095V01DeuTitel1
        If i = 95 And sprache = 2 Then progDtext = P0095V01EngTitel0
        If i = 95 And sprache = 2 Then progEtext = P0095V01EngTitel1
        If i = 96 And sprache = 1 Then progDtext = P0096V01DeuTitel0     '--------Modul P0096001-------
        If i = 96 And sprache = 1 Then progEtext = P0096V01DeuTitel1
        If i = 96 And sprache = 2 Then progDtext = P0096V01EngTitel0
        If i = 96 And sprache = 2 Then progEtext = P0096V01EngTitel1
        If i = 97 And sprache = 1 Then progDtext = P0097V01DeuTitel0     '--------Modul P0097001-------
        If i = 97 And sprache = 1 Then progEtext = P0097V01DeuTitel1
        If i = 97 And sprache = 2 Then progDtext = P0097V01EngTitel0
        If i = 97 And sprache = 2 Then progEtext = P0097V01EngTitel1
        If i = 98 And sprache = 1 Then progDtext = P0098V01DeuTitel0     '--------Modul P0098001-------
        If i = 98 And sprache = 1 Then progEtext = P0098V01DeuTitel1
        If i = 98 And sprache = 2 Then progDtext = P0098V01EngTitel0
        If i = 98 And sprache = 2 Then progEtext = P0098V01EngTitel1
        If i = 99 And sprache = 1 Then progDtext = P0099V01DeuTitel0     '--------Modul P0099001-------
        If i = 99 And sprache = 1 Then progEtext = P0099V01DeuTitel1
        If i = 99 And sprache = 2 Then progDtext = P0099V01EngTitel0
        If i = 99 And sprache = 2 Then progEtext = P0099V01EngTitel1
        ' Code 100 opens the family with the most blocks: codes 100, 208, 211 and 226, running up
        ' to the V04 constants.
        If i = 100 And sprache = 1 Then progDtext = P0100V01DeuTitel0     '--------Modul P0100001-------
        If i = 100 And sprache = 1 Then progEtext = P0100V01DeuTitel1
        If i = 100 And sprache = 2 Then progDtext = P0100V01EngTitel0
        If i = 100 And sprache = 2 Then progEtext = P0100V01EngTitel1
        ' Code 208 is the first P0100 variant.
        If i = 208 And sprache = 1 Then progDtext = P0100V02DeuTitel0    '--------Modul P0100002-------
        If i = 208 And sprache = 1 Then progEtext = P0100V02DeuTitel1
        If i = 208 And sprache = 2 Then progDtext = P0100V02EngTitel0
        If i = 208 And sprache = 2 Then progEtext = P0100V02EngTitel1
        ' Code 211 is the second P0100 variant.
        If i = 211 And sprache = 1 Then progDtext = P0100V03DeuTitel0    '--------Modul P0100003-------
        If i = 211 And sprache = 1 Then progEtext = P0100V03DeuTitel1
        If i = 211 And sprache = 2 Then progDtext = P0100V03EngTitel0
        If i = 211 And sprache = 2 Then progEtext = P0100V03EngTitel1
        ' Code 226 is the third P0100 variant and takes the V04 constants.
        If i = 226 And sprache = 1 Then progDtext = P0100V04DeuTitel0    '--------Modul P0100004-------
        If i = 226 And sprache = 1 Then progEtext = P0100V04DeuTitel1
        If i = 226 And sprache = 2 Then progDtext = P0100V04EngTitel0
        If i = 226 And sprache = 2 Then progEtext = P0100V04EngTitel1
        ' Code 109 takes constants named with V04 rather than V01, and it sits after the P0100
        ' family instead of between 108 and 110. Since every If is evaluated, its position has no
        ' effect on the result.
        If i = 109 And sprache = 1 Then progDtext = P0109V04DeuTitel0    '--------Modul P0109V04-------
        If i = 109 And sprache = 1 Then progEtext = P0109V04DeuTitel1
        If i = 109 And sprache = 2 Then progDtext = P0109V04EngTitel0
        If i = 109 And sprache = 2 Then progEtext = P0109V04EngTitel1
        ' Code 101 is the base of a three-block family whose variants are 206 and 243.
        If i = 101 And sprache = 1 Then progDtext = P0101V01DeuTitel0    '--------Modul P0101001-------
        If i = 101 And sprache = 1 Then progEtext = P0101V01DeuTitel1
        If i = 101 And sprache = 2 Then progDtext = P0101V01EngTitel0
        If i = 101 And sprache = 2 Then progEtext = P0101V01EngTitel1
        ' Code 206 is the first P0101 variant.
        If i = 206 And sprache = 1 Then progDtext = P0101V02DeuTitel0   '--------Modul P0101002-------
        If i = 206 And sprache = 1 Then progEtext = P0101V02DeuTitel1
        If i = 206 And sprache = 2 Then progDtext = P0101V02EngTitel0
        If i = 206 And sprache = 2 Then progEtext = P0101V02EngTitel1
        ' Code 243 is the second P0101 variant.
        If i = 243 And sprache = 1 Then progDtext = P0101V03DeuTitel0   '--------Modul P0101003-------
        If i = 243 And sprache = 1 Then progEtext = P0101V03DeuTitel1
        If i = 243 And sprache = 2 Then progDtext = P0101V03EngTitel0
        If i = 243 And sprache = 2 Then progEtext = P0101V03EngTitel1
        ' Code 102 has one variant, 204. Codes 204 and 205 (P0104) are adjacent, although their
        ' families are not.
        If i = 102 And sprache = 1 Then progDtext = P0102V01DeuTitel0    '--------Modul P0102001-------
        If i = 102 And sprache = 1 Then progEtext = P0102V01DeuTitel1
        If i = 102 And sprache = 2 Then progDtext = P0102V01EngTitel0
        If i = 102 And sprache = 2 Then progEtext = P0102V01EngTitel1
        If i = 204 And sprache = 1 Then progDtext = P0102V02DeuTitel0   '--------Modul P0102002-------
        If i = 204 And sprache = 1 Then progEtext = P0102V02DeuTitel1
        If i = 204 And sprache = 2 Then progDtext = P0102V02EngTitel0
        If i = 204 And sprache = 2 Then progEtext = P0102V02EngTitel1
        ' Code 103 is the base of the P0103 family.
        If i = 103 And sprache = 1 Then progDtext = P0103V01DeuTitel0    '--------Modul P0103001-------
        If i = 103 And sprache = 1 Then progEtext = P0103V01DeuTitel1
        If i = 103 And sprache = 2 Then progDtext = P0103V01EngTitel0
        If i = 103 And sprache = 2 Then progEtext = P0103V01EngTitel1
        ' Code 221 belongs to P0103.
        If i = 221 And sprache = 1 Then progDtext = P0103V02DeuTitel0   '--------Modul P0103002-------
        If i = 221 And sprache = 1 Then progEtext = P0103V02DeuTitel1
        If i = 221 And sprache = 2 Then progDtext = P0103V02EngTitel0
        If i = 221 And sprache = 2 Then progEtext = P0103V02EngTitel1
        ' Code 104 is the base of the P0104 family.
        If i = 104 And sprache = 1 Then progDtext = P0104V01DeuTitel0    '--------Modul P0104001-------
        If i = 104 And sprache = 1 Then progEtext = P0104V01DeuTitel1
        If i = 104 And sprache = 2 Then progDtext = P0104V01EngTitel0
        If i = 104 And sprache = 2 Then progEtext = P0104V01EngTitel1
        ' Code 205 belongs to P0104.
        If i = 205 And sprache = 1 Then progDtext = P0104V02DeuTitel0   '--------Modul P0104002-------
        If i = 205 And sprache = 1 Then progEtext = P0104V02DeuTitel1
        If i = 205 And sprache = 2 Then progDtext = P0104V02EngTitel0
        If i = 205 And sprache = 2 Then progEtext = P0104V02EngTitel1
        ' Codes 105 and 106 are single-block families.
        If i = 105 And sprache = 1 Then progDtext = P0105V01DeuTitel0    '--------Modul P0105001-------
        If i = 105 And sprache = 1 Then progEtext = P0105V01DeuTitel1
        If i = 105 And sprache = 2 Then progDtext = P0105V01EngTitel0
        If i = 105 And sprache = 2 Then progEtext = P0105V01EngTitel1
        If i = 106 And sprache = 1 Then progDtext = P0106V01DeuTitel0    '--------Modul P0106001-------
        If i = 106 And sprache = 1 Then progEtext = P0106V01DeuTitel1
        If i = 106 And sprache = 2 Then progDtext = P0106V01EngTitel0
        If i = 106 And sprache = 2 Then progEtext = P0106V01EngTitel1
        ' Code 107 is the base of a three-block family.
        If i = 107 And sprache = 1 Then progDtext = P0107V01DeuTitel0    '--------Modul P0107001-------
        If i = 107 And sprache = 1 Then progEtext = P0107V01DeuTitel1
        If i = 107 And sprache = 2 Then progDtext = P0107V01EngTitel0
        If i = 107 And sprache = 2 Then progEtext = P0107V01EngTitel1
        ' Codes 210 and 215 (this block and the next) are the P0107 variants.
        If i = 210 And sprache = 1 Then progDtext = P0107V02DeuTitel0    '--------Modul P0107002-------
        If i = 210 And sprache = 1 Then progEtext = P0107V02DeuTitel1
        If i = 210 And sprache = 2 Then progDtext = P0107V02EngTitel0
        If i = 210 And sprache = 2 Then progEtext = P0107V02EngTitel1
        If i = 215 And sprache = 1 Then progDtext = P0107V03DeuTitel0    '--------Modul P0107003-------
        If i = 215 And sprache = 1 Then progEtext = P0107V03DeuTitel1
        If i = 215 And sprache = 2 Then progDtext = P0107V03EngTitel0
        If i = 215 And sprache = 2 Then progEtext = P0107V03EngTitel1
        ' Code 108 is followed directly by 110, because code 109 is handled further up.
        If i = 108 And sprache = 1 Then progDtext = P0108V01DeuTitel0    '--------Modul P0108001-------
        If i = 108 And sprache = 1 Then progEtext = P0108V01DeuTitel1
        If i = 108 And sprache = 2 Then progDtext = P0108V01EngTitel0
        If i = 108 And sprache = 2 Then progEtext = P0108V01EngTitel1
        ' Codes 110 to 119 are single-block families.
        If i = 110 And sprache = 1 Then progDtext = P0110V01DeuTitel0    '--------Modul P0110001-------
        If i = 110 And sprache = 1 Then progEtext = P0110V01DeuTitel1
        If i = 110 And sprache = 2 Then progDtext = P0110V01EngTitel0
        If i = 110 And sprache = 2 Then progEtext = P0110V01EngTitel1
        If i = 111 And sprache = 1 Then progDtext = P0111V01DeuTitel0    '--------Modul P0111001-------
        If i = 111 And sprache = 1 Then progEtext = P0111V01DeuTitel1
        If i = 111 And sprache = 2 Then progDtext = P0111V01EngTitel0
        If i = 111 And sprache = 2 Then progEtext = P0111V01EngTitel1
        If i = 112 And sprache = 1 Then progDtext = P0112V01DeuTitel0    '--------Modul P0112001-------
        If i = 112 And sprache = 1 Then progEtext = P0112V01DeuTitel1
        If i = 112 And sprache = 2 Then progDtext = P0112V01EngTitel0
        If i = 112 And sprache = 2 Then progEtext = P0112V01EngTitel1
        If i = 113 And sprache = 1 Then progDtext = P0113V01DeuTitel0     '--------Modul P0113001-------
        If i = 113 And sprache = 1 Then progEtext = P0113V01DeuTitel1
        If i = 113 And sprache = 2 Then progDtext = P0113V01EngTitel0
        If i = 113 And sprache = 2 Then progEtext = P0113V01EngTitel1
        If i = 114 And sprache = 1 Then progDtext = P0114V01DeuTitel0    '--------Modul P0114001-------
        If i = 114 And sprache = 1 Then progEtext = P0114V01DeuTitel1
        If i = 114 And sprache = 2 Then progDtext = P0114V01EngTitel0
        If i = 114 And sprache = 2 Then progEtext = P0114V01EngTitel1
        If i = 115 And sprache = 1 Then progDtext = P0115V01DeuTitel0    '--------Modul P0115001-------
        If i = 115 And sprache = 1 Then progEtext = P0115V01DeuTitel1
        If i = 115 And sprache = 2 Then progDtext = P0115V01EngTitel0
        If i = 115 And sprache = 2 Then progEtext = P0115V01EngTitel1
        If i = 116 And sprache = 1 Then progDtext = P0116V01DeuTitel0    '--------Modul P0116001-------
        If i = 116 And sprache = 1 Then progEtext = P0116V01DeuTitel1
        If i = 116 And sprache = 2 Then progDtext = P0116V01EngTitel0
        If i = 116 And sprache = 2 Then progEtext = P0116V01EngTitel1
        If i = 117 And sprache = 1 Then progDtext = P0117V01DeuTitel0    '--------Modul P0117001-------
        If i = 117 And sprache = 1 Then progEtext = P0117V01DeuTitel1
        If i = 117 And sprache = 2 Then progDtext = P0117V01EngTitel0
        If i = 117 And sprache = 2 Then progEtext = P0117V01EngTitel1
        If i = 118 And sprache = 1 Then progDtext = P0118V01DeuTitel0    '--------Modul P0118001-------
        If i = 118 And sprache = 1 Then progEtext = P0118V01DeuTitel1
        If i = 118 And sprache = 2 Then progDtext = P0118V01EngTitel0
        If i = 118 And sprache = 2 Then progEtext = P0118V01EngTitel1
        If i = 119 And sprache = 1 Then progDtext = P0119V01DeuTitel0    '--------Modul P0119001-------
        If i = 119 And sprache = 1 Then progEtext = P0119V01DeuTitel1
        If i = 119 And sprache = 2 Then progDtext = P0119V01EngTitel0
        If i = 119 And sprache = 2 Then progEtext = P0119V01EngTitel1
        ' Code 120 is the last base code. Codes 121 to 199 have no block, so a field such as
        ' '0150' leaves both locals empty and Prog becomes an empty string.
        If i = 120 And sprache = 1 Then progDtext = P0120V01DeuTitel0    '--------Modul P0120001-------
        If i = 120 And sprache = 1 Then progEtext = P0120V01DeuTitel1
        If i = 120 And sprache = 2 Then progDtext = P0120V01EngTitel0
        If i = 120 And sprache = 2 Then progEtext = P0120V01EngTitel1

        ' Joins the two locals after all tests have run. With no matching block both are empty,
        ' and the first branch sets Prog to an empty string. With a match, the emptiness of the
        ' chosen Titel1 constant alone decides which form is produced.
        If progEtext = "" Then
            ' This branch also handles the case where nothing matched. There progDtext is empty
            ' too, so the caller's previous value in Prog is replaced by an empty string.
            Prog = progDtext
        Else
            ' For a Titel0 of 'Report' and a Titel1 of 'List' this produces 'Report [List]'. If
            ' Titel0 is empty but Titel1 is not, the result is ' [List]', with a leading space.
            Prog = progDtext & " [" & progEtext & "]"
        End If
    End Sub

End Class
