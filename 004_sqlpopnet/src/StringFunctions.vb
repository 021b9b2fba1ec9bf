' Helpers for splitting delimited text, counting and locating substrings, pulling token-wrapped
' keywords and SQL-style identifiers out of text, and combining string arrays. pjExtractCollection
' and pjGetFilename build on pjCountString plus pjExtractString, pjReplaceKeyword builds on
' pjGetKeywordPositionArray, pjGetSQLIdentifiers relies on InsertSpaces and IsAlphaNumeric, and
' GetFirstOperator relies on pjExtractCollection and IsOperatorChar. No state is shared; every
' position is 1-based, as with InStr and Mid. Several functions return a one-element array holding
' "" when nothing is found, and pjAppendArray treats a first element of "" as that empty marker.
Option Explicit On

Module StringFunctions

    ''' <summary>
    ''' Returns the intPiece-th (1-based) field of strIn split on the delimiter, or "" when the
    ''' string has fewer fields; intPiece must be at least 1 for the Mid call below to get a valid
    ''' length.
    ''' </summary>
    Public Function pjExtractString(ByVal strIn As String, ByVal intPiece As Integer, ByVal strDelimiter As String) As String
        Dim intLoc As Integer
        Dim intEnd As Integer
        Dim intP As Integer
        Dim intDelimLoc As Integer

        ' Extract the start position for the string.
        intLoc = 0
        intP = intPiece

        ' Only the first character of strDelimiter is ever searched for, and when it is absent
        ' every piece number returns the whole string.
        If InStr(1, strIn, Left(strDelimiter, 1)) = 0 Then
            ' If the delimiter is not present, it's the 1st string.
            pjExtractString = strIn
        Else
            ' Each pass moves intLoc to the next delimiter and keeps the previous one in intEnd,
            ' so the wanted field lies between them; for "a,b,c" and piece 2 the passes give
            ' intLoc 2 then 4 with intEnd 2, and Mid returns "b".
            Do While intP > 0
                intEnd = intLoc
                intDelimLoc = InStr(intLoc + 1, strIn, Left(strDelimiter, 1))
                If intDelimLoc > 0 Then
                    intLoc = intDelimLoc
                    intP = intP - 1
                Else
                    ' Past the last delimiter the field is taken to run to the end of the string,
                    ' which yields the final field; for piece 3 of "a,b,c" intEnd is 4 and intLoc
                    ' becomes 6, giving "c".
                    intLoc = Len(strIn) + 1
                    Exit Do
                End If
            Loop

            ' If the delimiters ran out with more than one piece still owed, the request is beyond
            ' the last field; piece 4 of "a,b,c" leaves intP at 2 and returns "".
            If intDelimLoc = 0 And intP <> intPiece And intP > 1 Then
                pjExtractString = ""
            Else
                pjExtractString = Mid(strIn, intEnd + 1, intLoc - intEnd - 1)
            End If
        End If
    End Function

    ''' <summary>
    ''' Splits strText into a 1-based Collection of fields, keeping empty fields: "a,,b" gives "a",
    ''' "", "b" and "a," gives "a", "".
    ''' </summary>
    Public Function pjExtractCollection(ByVal strText As String, ByVal strDelimiter As String) As Collection
        Dim struc As New Collection
        Dim Count As Integer
        Dim i As Integer
        Dim strComp As String

        ' The count matches the whole delimiter case-insensitively while pjExtractString splits on
        ' its first character only, so the field count agrees only for single-character
        ' delimiters.
        Count = pjCountString(strText, strDelimiter)

        ' With no delimiter the text is one field, and empty text yields an empty collection.
        If Count = 0 Then
            If Len(strText) > 0 Then
                struc.Add(strText)
            End If
            Return struc
        End If

        For i = 1 To Count + 1
            strComp = pjExtractString(strText, i, strDelimiter)
            struc.Add(strComp)
        Next

        Return struc

    End Function

    ''' <summary>
    ''' Counts non-overlapping, case-insensitive occurrences of strFind, returning 0 when strFind is
    ''' empty.
    ''' </summary>
    Public Function pjCountString(ByVal strText As String, ByVal strFind As String) As Integer
        Dim intCount As Integer
        Dim intL     As Integer

        ' how many times does strFind occur in strText?
        If Len(strFind) > 0 Then
            intL = 1

            Do
                intL = InStr(intL, strText, strFind, vbTextCompare)

                If intL > 0 Then
                    intCount = intCount + 1
                    ' Resuming after the whole match keeps occurrences from overlapping: "aaa"
                    ' contains "aa" once.
                    intL = intL + Len(strFind)
                End If
            Loop While intL > 0

        Else
            intCount = 0
        End If

        pjCountString = intCount

    End Function

    ''' <summary>
    ''' LocateCount is 1-based; the result is 0 when there are fewer than LocateCount occurrences.
    ''' </summary>
    Public Function pjLocateString(ByVal strText As String, ByVal strFind As String, ByVal LocateCount As Long) As Long
        'returns location of the LocateCount instance of strFind in strText
        Dim intCount As Integer
        Dim intL     As Integer

        ' how many times does strFind occur in strText?
        If Len(strFind) > 0 Then
            intL = 1

            Do
                intL = InStr(intL, strText, strFind, vbTextCompare)

                If intL > 0 Then
                    intCount = intCount + 1
                    intL = intL + Len(strFind)
                End If
            Loop While intL > 0 And intCount < LocateCount

        Else
            intCount = 0
        End If

        If intCount = LocateCount Then
            ' intL already points past the last match, so the match length is taken back off: for
            ' "a,b,c", "," and count 2 the second match at 4 leaves intL at 5, giving 4.
            pjLocateString = intL - Len(strFind)
        Else
            pjLocateString = 0
        End If

    End Function

    ''' <summary>
    ''' Counts left-token/right-token pairs, each search resuming after the previous right token,
    ''' and returns where the LocateCount-th pair's left token starts, or 0.
    ''' </summary>
    Public Function pjLocateStringTokens(ByVal strText As String, ByVal theLeftToken As String, ByVal theRightToken As String, ByVal LocateCount As Long) As Long
        'returns location of the LocateCount instance of character string contained in theLeftToken and theRightToken in strText, ignores nested tokens
        Dim intCount As Integer
        Dim intL     As Integer
        Dim intLStart As Integer
        Dim intRPos As Integer

        If Len(theLeftToken) > 0 Then
            intL = 1

            Do
                ' Because intL is moved past the right token after each pair, the start of the
                ' last counted pair is recovered by searching again from this saved position.
                intLStart = intL  'save position of start of loop for later use
                intL = InStr(intL, strText, theLeftToken, vbTextCompare)

                If intL > 0 Then
                    intRPos = InStr(intL + Len(theLeftToken), strText, theRightToken, vbTextCompare)

                    If intRPos > 0 Then
                        intCount = intCount + 1
                        intL = intRPos + Len(theRightToken)
                    Else
                        ' A left token with no right token after it ends the scan, so it is never
                        ' counted.
                        intL = 0
                    End If
                End If
            Loop While intL > 0 And intCount < LocateCount

        Else
            intCount = 0
        End If

        If intCount = LocateCount Then
            ' For "[a] [b]" with count 2 the second pass starts at 4, and searching from there
            ' returns 5.
            pjLocateStringTokens = InStr(intLStart, strText, theLeftToken, vbTextCompare)
        Else
            pjLocateStringTokens = 0
        End If

    End Function

    ''' <summary>
    ''' Returns each pair's inner text, or the text with its tokens when ReturnTokens is set, as a
    ''' 0-based array; with no pairs the array holds one "".
    ''' </summary>
    Public Function pjGetKeywordArray(ByVal theString As String, ByVal theLeftToken As String, ByVal theRightToken As String, ByVal ReturnTokens As Boolean) As String()
        'returns array of character strings contained in theLeftToken and theRightToken, ignores nested tokens
        Dim intCount As Integer
        Dim theResString As String
        Dim posStart As Integer
        Dim posEnd As Integer
        Dim intL     As Integer
        Dim intLStart As Integer
        Dim intRPos As Integer
        Dim intResCount As Integer
        Dim theResultArray() As String  'return array

        If Len(theLeftToken) > 0 Then
            intLStart = 1

            Do
                intL = InStr(intLStart, theString, theLeftToken, vbTextCompare)

                If intL > 0 Then
                    intRPos = InStr(intL + Len(theLeftToken), theString, theRightToken, vbTextCompare)

                    If intRPos > 0 Then
                        posStart = intL + Len(theLeftToken)
                        posEnd = intRPos - 1
                        theResString = Mid(theString, posStart, posEnd - posStart + 1) 'get key word
                        ' The nesting test is case-sensitive while locating is not. When another
                        ' left token sits inside, the scan retries from a later left token, so the
                        ' innermost pair wins: "{{a}" gives "a".
                        If InStr(theResString, theLeftToken, vbBinaryCompare) = 0 Then
                            'accept string, no nested pairs
                            intCount = intCount + 1
                            intLStart = intRPos + Len(theRightToken)
                            ' The array grows by one element per accepted pair.
                            ReDim Preserve theResultArray(intResCount)
                            If ReturnTokens Then
                                'return entire string containing the tokens
                                theResultArray(intResCount) = Mid(theString, intL, intRPos - intL + Len(theRightToken))
                            Else
                                'return just the text between the tokens
                                theResultArray(intResCount) = theResString
                            End If
                            intResCount = intResCount + 1
                        Else
                            'try next string starting at next token position
                            intLStart = InStr(intLStart + Len(theLeftToken), theString, theLeftToken, vbBinaryCompare)
                        End If    'If InStr(theResString, theLeftToken, vbBinaryCompare) = 0 Then
                    Else
                        intL = 0
                    End If    'If intRPos > 0 Then
                End If    'If intL > 0 Then
            Loop While intL > 0

        End If    'If Len(theLeftToken) > 0 Then

        ' The one-element "" result stands for no matches, which pjAppendArray recognises.
        If intResCount = 0 Then
            ReDim theResultArray(0)
            theResultArray(0) = ""
        End If

        Return theResultArray

    End Function

    ''' <summary>
    ''' Same scan as pjGetKeywordArray, but returns a 2-row array where row 0 holds each match's
    ''' first position and row 1 its last, both inclusive.
    ''' </summary>
    Public Function pjGetKeywordPositionArray(ByVal theString As String, ByVal theLeftToken As String, ByVal theRightToken As String, ByVal ReturnTokens As Boolean) As Integer(,)
        'returns positions of a character string contained in theLeftToken and theRightToken, ignores nested tokens
        Dim intCount As Integer
        Dim theResString As String
        Dim posStart As Integer
        Dim posEnd As Integer
        Dim intL     As Integer
        Dim intLStart As Integer
        Dim intRPos As Integer
        Dim intResCount As Integer
        Dim intResults(,) As Integer  'return position array

        If Len(theLeftToken) > 0 Then
            intLStart = 1

            Do
                intL = InStr(intLStart, theString, theLeftToken, vbTextCompare)

                If intL > 0 Then
                    intRPos = InStr(intL + Len(theLeftToken), theString, theRightToken, vbTextCompare)

                    If intRPos > 0 Then
                        posStart = intL + Len(theLeftToken)
                        posEnd = intRPos - 1
                        theResString = Mid(theString, posStart, posEnd - posStart + 1) 'get key word
                        If InStr(theResString, theLeftToken, vbBinaryCompare) = 0 Then
                            'accept string, no nested pairs
                            intCount = intCount + 1
                            intLStart = intRPos + Len(theRightToken)
                            ' Preserve may only grow the last dimension, which is why matches run
                            ' along dimension 2. For "x{ab}" with braces, ReturnTokens gives 2 and
                            ' 5 and otherwise 3 and 4.
                            ReDim Preserve intResults(1, intResCount)
                            If ReturnTokens Then
                                'return entire string containing the tokens
                                intResults(0, intResCount) = intL
                                intResults(1, intResCount) = intRPos + Len(theRightToken) - 1
                            Else
                                'return just the positions between the tokens
                                intResults(0, intResCount) = posStart
                                intResults(1, intResCount) = posEnd
                            End If
                            intResCount = intResCount + 1
                        Else
                            'try next string starting at next token position
                            intLStart = InStr(intLStart + Len(theLeftToken), theString, theLeftToken, vbBinaryCompare)
                        End If    'If InStr(theResString, theLeftToken, vbBinaryCompare) = 0 Then
                    Else
                        intL = 0
                    End If    'If intRPos > 0 Then
                End If    'If intL > 0 Then
            Loop While intL > 0

        End If    'If Len(theLeftToken) > 0 Then

        ' A start of 0 in column 0 marks no matches; pjReplaceKeyword tests for it.
        If intResCount = 0 Then
            ReDim intResults(1, 0)
            intResults(0, 0) = 0
            intResults(1, 0) = 0
        End If

        Return intResults

    End Function

    ''' <summary>
    ''' Returns each identifier found, including its delimiters, in order; with no delimiters every
    ''' run of name characters counts, so "SELECT a FROM t" gives four entries. With none found the
    ''' array holds one "".
    ''' </summary>
    Public Function pjGetSQLIdentifiers(ByVal theString As String, ByVal theLeftDelimiter As String, ByVal theRightDelimiter As String) As String()
        'returns array of identifiers
        'theLeftDelimiter and theRightDelimiter describe starting and ending extents of an identifier
        Dim theResArray() As String
        Dim theResCount As Integer

        Dim thePos As Integer
        Dim theStartPos As Integer
        Dim theEndPos As Integer
        Dim theCurrentChar As String
        Dim theCurrentSingleChar As String
        Dim theNextSingleChar As String
        Dim theNextChar As String
        Dim bReject As Boolean

        ' A space as left delimiter switches to undelimited mode, where IsAlphaNumeric decides
        ' where names start and stop.
        theCurrentChar = theLeftDelimiter
        If theCurrentChar = " " Then
            theCurrentChar = ""
        End If
        theNextChar = theRightDelimiter
        ' Operators get spaces around them so names end at a non-name character, and the padding
        ' gives the scan a leading boundary plus trailing blanks to stop on.
        theString = " " & InsertSpaces(theString) & "  "

        thePos = 1
        Do
            theStartPos = 0
            If theCurrentChar <> "" Then
                theStartPos = InStr(thePos, theString, theCurrentChar, vbTextCompare)
            Else
                theStartPos = thePos

                ' Skips to the next name character; reaching the end leaves theStartPos equal to
                ' the length.
                Do Until IsAlphaNumeric(Mid(theString, theStartPos, 1)) Or theStartPos >= Len(theString)
                    theStartPos = theStartPos + 1
                Loop

            End If  'not empty left delimiter

            ' A start at the final character means only padding was left, so the scan ends.
            If theStartPos = Len(theString) Then
                theStartPos = 0
            End If

            If theStartPos > 0 Then
                ' bReject stays True while the candidate is not yet complete, such as inside an
                ' open delimiter.
                bReject = True
                theEndPos = theStartPos + 1
                theCurrentSingleChar = Mid(theString, theStartPos, 1)
                theNextSingleChar = Mid(theString, theEndPos, 1)
                ' Without delimiters a one-character name is already accepted by what follows it.
                If theCurrentChar = "" And Not IsAlphaNumeric(theNextSingleChar) Then
                    bReject = False
                End If
                ' The scan stops once the next character is not a name character and the candidate
                ' is accepted, or at the string's end.
                Do While Not (Not IsAlphaNumeric(theNextSingleChar) And Not bReject) And theEndPos <= Len(theString)
                    ' Meeting the left delimiter, or a dot in undelimited mode, reopens the
                    ' candidate, so "a.b" stays one identifier.
                    If theCurrentChar = theCurrentSingleChar Or (theCurrentChar = "" And theCurrentSingleChar = ".") Then
                        bReject = True
                    End If
                    theCurrentSingleChar = theNextSingleChar
                    theEndPos = theEndPos + 1
                    If theEndPos < Len(theString) Then
                        theNextSingleChar = Mid(theString, theEndPos, 1)
                    End If
                    ' Seeing the right delimiter, or any boundary in undelimited mode, accepts the
                    ' candidate; brackets count as name characters, so for "[ab]" the scan goes on
                    ' to the space after "]".
                    If theNextChar = theNextSingleChar Or (theNextChar = "" And (theNextSingleChar = "." Or theNextSingleChar = " " Or Not (IsAlphaNumeric(theNextSingleChar)))) Then
                        bReject = False
                    End If
                Loop

                If Not bReject Then
                    ReDim Preserve theResArray(theResCount)
                    ' theEndPos is one past the last kept character, so "[ab]" is returned with
                    ' its brackets.
                    theResArray(theResCount) = Mid(theString, theStartPos, theEndPos - theStartPos)
                    theResCount = theResCount + 1
                    thePos = theEndPos
                Else
                    ' A candidate never accepted, such as an unclosed delimiter, ends the whole
                    ' scan rather than being skipped.
                    thePos = 0
                End If  'If Not bReject Then

            Else
                thePos = 0
            End If  'If theStartPos > 0 Then

        Loop While thePos > 0

        If theResCount = 0 Then
            ReDim theResArray(0)
            theResArray(0) = ""
        End If

        Return theResArray

    End Function

    ''' <summary>
    ''' Takes the text after the last backslash: "C:\a\b.txt" has 2 backslashes, so piece 3 is
    ''' "b.txt"; with no backslash the whole path is returned, and a trailing backslash gives "".
    ''' </summary>
    Public Function pjGetFilename(ByVal thefullpath As String) As String
        Dim theCount As Integer
        Dim theResString As String
        theCount = pjCountString(thefullpath, "\")
        theResString = pjExtractString(thefullpath, theCount + 1, "\")
        Return theResString
    End Function

    Public Function pjGetFileExtension(ByVal thefullpath As String) As String
        Dim theFileName As String
        Dim thePos As Integer
        Dim theResString As String

        theFileName = pjGetFilename(thefullpath)
        ' Searching only the file name keeps dots in folder names out: "C:\x.y\readme" gives "",
        ' and "a.tar.gz" gives "gz".
        thePos = InStrRev(theFileName, ".")
        If thePos = 0 Then
            theResString = ""
        Else
            theResString = Mid(theFileName, thePos + 1)
        End If
        Return theResString
    End Function

    ''' <summary>
    ''' Keeps the first occurrence of each value in original order, comparing each element against
    ''' all kept ones.
    ''' </summary>
    Public Function pjRemoveDuplicatesInArray(ByVal theArray() As String) As String()
        Dim i As Long
        Dim j As Long
        Dim previousElementsContainsCurrent As Boolean
        Dim currentElement As String

        Dim theResArray() As String
        Dim theResCount As Long

        For i = 0 To UBound(theArray)
            ' Concatenating "" turns a Nothing element into "", so it matches an empty string.
            currentElement = theArray(i) & ""
            previousElementsContainsCurrent = False
            For j = 0 To theResCount - 1
                If theResArray(j) = currentElement Then
                    previousElementsContainsCurrent = True
                End If
            Next
            If Not previousElementsContainsCurrent Then
                ReDim Preserve theResArray(theResCount)
                theResArray(theResCount) = currentElement
                theResCount = theResCount + 1
            End If
        Next

        ' A zero-length input leaves theResArray never dimensioned, so Nothing is returned.
        Return theResArray

    End Function

    Public Function pjAppendArray(ByVal theFirstArray() As String, ByVal theSecondArray() As String) As String()
        Dim theResArray() As String
        Dim i As Integer
        Dim j As Integer

        ' A first element of "" marks an empty array; then the other array itself is returned, not
        ' a copy.
        If theSecondArray(0) = "" Then
            Return theFirstArray
        ElseIf theFirstArray(0) = "" Then
            Return theSecondArray
        End If

        ' The upper bound is the sum of both element counts minus one.
        ReDim theResArray(UBound(theFirstArray) + UBound(theSecondArray) + 1)
        For i = 0 To UBound(theFirstArray)
            theResArray(i) = theFirstArray(i)
        Next

        For j = 0 To UBound(theSecondArray)
            ' After the first loop i is one past that array's upper bound, which is exactly the
            ' offset for the second array.
            theResArray(i + j) = theSecondArray(j)
        Next

        Return theResArray

    End Function

    ''' <summary>
    ''' theCount is 1-based and must be at least 1. ReplaceTokens decides whether the tokens are
    ''' replaced along with the keyword.
    ''' </summary>
    Public Function pjReplaceKeyword(ByVal theString As String, ByVal theReplacementString As String, ByVal theLeftToken As String, ByVal theRightToken As String, ByVal theCount As Integer, ByVal ReplaceTokens As Boolean) As String
        'replaces keyword contained in delimiters based on encounter count specified. Returns empty string for non existing keyword
        Dim thePositions(,) As Integer
        Dim theResultString As String
        Dim theIndex As Integer
        Dim theArrSize As Integer

        thePositions = pjGetKeywordPositionArray(theString, theLeftToken, theRightToken, ReplaceTokens)
        ' Column 0 holding 0 is pjGetKeywordPositionArray's no-match marker.
        If thePositions(0, 0) = 0 Then
            Return ""
        End If

        theIndex = theCount - 1
        theArrSize = UBound(thePositions, 2)

        If theIndex > theArrSize Then
            Return ""
        End If

        ' For "x{ab}y", "Z", braces and count 1, ReplaceTokens gives "x" & "Z" & "y" = "xZy";
        ' otherwise positions 3 to 4 give "x{Z}y".
        theResultString = Left(theString, thePositions(0, theIndex) - 1)
        theResultString = theResultString & theReplacementString & Mid(theString, thePositions(1, theIndex) + 1)

        Return theResultString

    End Function

    ''' <summary>
    ''' Compares with = against each element; with no match it leaves the loop and returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function pjInArray(ByVal theString As String, ByVal theArray() As String) As Boolean
        Dim theIndex As Integer

        For theIndex = 0 To UBound(theArray)

            If theString = theArray(theIndex) Then
                Return True
            End If

        Next

    End Function

    Public Function pjRemoveWhiteSpace(ByVal theString As String) As String
        Dim theResult As String
        Dim theLastResult As String

        theResult = Replace(theString, vbTab, " ")
        theLastResult = Trim(theResult)

        ' Replace handles only runs it has not yet merged, so passes repeat until no double space
        ' is left; other whitespace such as line breaks is kept.
        Do While InStr(theLastResult, "  ") > 0
            theResult = Replace(theLastResult, "  ", " ")
            theLastResult = theResult
        Loop

        Return theLastResult

    End Function

    ''' <summary>
    ''' Only these single characters count; anything else, including multi-character strings,
    ''' returns the default False.
    ''' </summary>
    Public Function IsOperatorChar(ByVal theChar As String) As Boolean

        Select Case theChar
            Case "<", ">", "=", "!", "(", ")"
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Characters that may appear inside a name, with quotes, dots and brackets included; "" is not
    ''' one, so reading past the end by Mid returns False.
    ''' </summary>
    Public Function IsAlphaNumeric(ByVal theChar As String) As Boolean
        Select Case UCase(theChar)
            Case "A" To "Z", "0" To "9", "@", "_", """", ".", "[", "]"
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Puts a space between a name character and a following operator, except "(", and between an
    ''' operator and a following name character: "a&gt;=1" becomes "a &gt;= 1" and "f(x)" becomes
    ''' "f( x )".
    ''' </summary>
    Public Function InsertSpaces(ByVal theString As Object) As String
        Dim theResultString As String
        Dim theIndex As Long

        If Len(theString) < 2 Then
            Return theString
        End If

        theResultString = theString

        theIndex = 1
        ' Length is read again each pass because inserting grows the string.
        Do While theIndex < Len(theResultString)
            Dim theNewResString As String
            If IsAlphaNumeric(Mid(theResultString, theIndex, 1)) And IsOperatorChar(Mid(theResultString, theIndex + 1, 1)) And Mid(theResultString, theIndex + 1, 1) <> "(" Then
                theNewResString = Mid(theResultString, 1, theIndex) & " " & Mid(theResultString, theIndex + 1)
                theResultString = theNewResString
            End If
            If IsOperatorChar(Mid(theResultString, theIndex, 1)) And IsAlphaNumeric(Mid(theResultString, theIndex + 1, 1)) Then
                theNewResString = Mid(theResultString, 1, theIndex) & " " & Mid(theResultString, theIndex + 1)
                theResultString = theNewResString
            End If
            theIndex = theIndex + 1
        Loop

        Return theResultString
    End Function

    ''' <summary>
    ''' Returns the first space-separated token starting with an operator character; the text must
    ''' already be spaced, since "a&gt;=1" is one token and gives "".
    ''' </summary>
    Public Function GetFirstOperator(ByVal theString As Object) As String
        Dim theTokeCol As Collection
        Dim theToke As String
        Dim theCount As Long

        If Len(theString) < 1 Then
            Return ""
        End If

        ' Splitting on single spaces makes consecutive spaces produce empty tokens; Mid of "" is
        ' "", which is not an operator.
        theTokeCol = pjExtractCollection(theString, " ")
        For theCount = 1 To theTokeCol.Count
            theToke = theTokeCol(theCount)
            If IsOperatorChar(Mid(theToke, 1, 1)) Then
                Return theToke
            End If
        Next
        Return ""

    End Function

    ''' <summary>
    ''' Counts elements in the first dimension whatever its lower bound; any error inside also
    ''' yields 0.
    ''' </summary>
    Public Function GetArrayCount(ByRef theArray As Object) As Long
        'returns number of elements in 1-based array
        'returns 0 if not an array or no elements in array
        On Error GoTo errHandle
        If Not IsArray(theArray) Then
            GetArrayCount = 0
            Exit Function
        End If
        GetArrayCount = UBound(theArray) - LBound(theArray) + 1
exitHandle:
        Exit Function
errHandle:
        GetArrayCount = 0
        Err.Clear()
        Resume exitHandle
    End Function

End Module
