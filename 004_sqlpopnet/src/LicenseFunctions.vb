Friend Module LicenseFunctions

    Public CompName As String

    Public Function GetLocalComputerName() As String

        ' Upper-cased so the hash does not depend on the letter case the system reports for the
        ' machine name.
        GetLocalComputerName = UCase(System.Environment.MachineName)

    End Function
    ''' <summary>
    ''' Creates a formatted four-digit check string for the given string of numbers.
    ''' </summary>
    ''' <param name="theString">String containing characters to be summed</param>
    ''' <returns>Resulting four-character string</returns>
    ''' <remarks>
    ''' For each digit in the string, we multiply the digit times the
    ''' position of that digit (the first is position 1, the third is position 3, etc.)
    ''' We modulo by 10000 in case it sumtotals to more than
    ''' 10000. Then we must handle numbers of fewer than four digits.  Finally, return
    ''' the four left-most characters from the string
    ''' </remarks>
    Public Function FigureCheckDigits(ByVal theString As String) As String
        ' Worked example: for "123" the sum is 1*1 + 2*2 + 3*3 = 14, which becomes "140000" and is
        ' cut to "1400". Short sums are padded on the right, not the left, so a key generator must
        ' pad the same way.
        Dim i As Integer
        Dim theSum As Long
        For i = 1 To Len(theString)
            ' Each digit is weighted by its 1-based position, so swapping two different digits
            ' changes the result. CInt fails on a non-digit character, so callers check every
            ' character first.
            theSum = theSum + i * CInt(Mid(theString, i, 1))
            ' The sum is reduced after every digit, so it stays below 10000 and four characters
            ' always hold it.
            theSum = theSum Mod 10000
        Next

        'need this in case the number is < 1000
        Return Left(CStr(theSum) & "0000", 4)

    End Function


    ''' <summary>
    ''' Convert the computer name into a two-character string.
    ''' </summary>
    ''' <param name="theComputerName">Can be any length</param>
    ''' <returns>two-character string</returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Public Function HashMachineName(ByVal theComputerName As String) As String
        Dim theComputerNameDivided, theSum As Long
        Dim theMachineName As String
        Dim i As Integer

        'prepare the computer name by reducing or expanding to 15 characters
        theMachineName = Left(theComputerName & Space(15), 15)

        'calculate the checksum total of the computer name
        For i = 1 To 14
            ' Only positions 1 to 14 of the 15-character padded name are summed, so the fifteenth
            ' character never affects the result. Missing positions count as spaces.
            theSum = theSum + Asc(Mid(theMachineName, i, 1))
        Next

        theComputerNameDivided = theSum Mod 987

        ' Keeps only the first two digits of the remainder, padded on the right. For example, 1234
        ' Mod 987 = 247 gives "24", and a remainder of 5 gives "50".
        Return Left(CStr(theComputerNameDivided) & "00", 2)

    End Function

    ''' <summary>
    ''' Verify the key for validity
    ''' </summary>
    ''' <param name="theOriginalKey">Original license key</param>
    ''' <param name="theExpirationDate">Returned expiration date</param>
    ''' <param name="theProductCode">Returned product code based on number format</param>
    ''' <returns>
    '''  0 = Key is valid
    '''  1 = Contains Non-Numeric characters
    '''  2 = Not divisible by the checkdigit
    '''  3 = Host does not match
    '''  4 = Key has expired
    '''  5 = Not divisible by 13
    '''  7 = Key is not sixteen characters long
    '''  8 = Checksum Total failed
    ''' </returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    ''' 

    Public Function ResolveLicenseKey(ByVal theOriginalKey As String, ByRef theExpirationDate As Date, ByRef theProductCode As String) As Integer
        Dim theCheckSumOverall, theExpirationDateHexadecimal, theChecksumHexadecimal As String
        Dim theOriginalKeyNumeric, theCheckDigit As String
        Dim theDateInDays As Long
        Dim myRemainder As Integer
        Dim mystring As String
        Dim myDatePart As String
        Dim myDate As Date
        Dim i As Integer
        Dim BasenNumberPlusHost As String
        Dim theNineh As String

        'first remove the dashes from the string to prepare it for parsing
        Dim theOriginalKeyInSegments = Replace(theOriginalKey, "-", "")

        'is it sixteen characters?
        If Len(theOriginalKeyInSegments) <> 16 Then
            ResolveLicenseKey = 7
            Exit Function
        End If


        'loop thru the string to ensure total numeric
        For i = 1 To Len(theOriginalKeyInSegments)
            If Not IsNumeric(Mid(theOriginalKeyInSegments, i, 1)) Then
                ResolveLicenseKey = 1
                Exit Function
            End If
        Next

        'obtain the segments from the license key
        theCheckSumOverall = Right(theOriginalKeyInSegments, 4)
        theOriginalKeyNumeric = Left(theOriginalKeyInSegments, 12)

        ' Digits 11-12 serve both as the returned product code and as the divisor for the date
        ' part.
        theCheckDigit = Mid(theOriginalKeyNumeric, 11, 2)

        ' The checksum covers the first twelve digits, so the product code is protected as well as
        ' the date part.
        If FigureCheckDigits(theOriginalKeyNumeric) <> theCheckSumOverall Then
            ResolveLicenseKey = 8
            Exit Function
        End If

        ' Layout of the 16 digits: the first ten carry the encoded value, digits 11-12 are the
        ' product code, and the last four are the checksum of the first twelve. The first ten are
        ' reduced by 3 and must divide evenly by 13. The last two digits of the quotient must
        ' match the machine hash. The rest of the quotient, divided by the product code, gives the
        ' day count.
        theExpirationDateHexadecimal = Left(theOriginalKeyInSegments, 10)

        '3rd: Verify that the first ten are divisible by 13
        'Expiration
        mystring = theExpirationDateHexadecimal

        ' subtract the three for constants
        theDateInDays = CLng(mystring) - 3

        myRemainder = theDateInDays Mod 13

        'check for checkdigit version
        If myRemainder <> 0 Then
            ResolveLicenseKey = 5
            Exit Function
        End If

        'now divide by 13 to complete the expiration hexadecimel
        theDateInDays = theDateInDays / 13

        'now create the datestring
        myDatePart = CStr(theDateInDays)

        'now get the hostname 
        theNineh = Right(myDatePart, 2)

        theChecksumHexadecimal = HashMachineName(GetLocalComputerName)

        If theChecksumHexadecimal <> theNineh Then
            ResolveLicenseKey = 3
        End If

        'Checkdigit
        BasenNumberPlusHost = Left(myDatePart, Len(myDatePart) - 2)
        myRemainder = CLng(BasenNumberPlusHost) Mod CInt(theCheckDigit)

        'more checkdigit version stuff
        If myRemainder <> 0 Then
            ResolveLicenseKey = 2
            Exit Function
        Else
            theDateInDays = CLng(BasenNumberPlusHost) / CInt(theCheckDigit)
            ' The day count uses the same 12/30/1899 base as Date2Long, so the two functions must
            ' stay in step.
            myDate = Long2Date(theDateInDays)

            'Validate the expiration
            If myDate < Now Then
                ResolveLicenseKey = 4
                Exit Function
            Else
                theExpirationDate = myDate
                theProductCode = theCheckDigit


                Exit Function
            End If

        End If

        ResolveLicenseKey = 13
        Err.Clear()
        Resume L1

L1:
    End Function

    ''' <summary>
    ''' Obtain a numeric test code
    ''' </summary>
    ''' <param name="theLicenseKey">Encrypted license key (10 digits)</param>
    ''' <param name="theMode">D = Development, R = Runtime</param>
    ''' <param name="MyProductCode">Product Code</param>
    ''' <param name="theErrorMessage">Returned error message</param>
    ''' <returns>Numeric return code, always zero</returns>
    Public Function TestLicense(ByVal theLicenseKey As String, ByVal theMode As String, ByVal MyProductCode As String, ByRef theErrorMessage As String) As Long
        TestLicense = 0
    End Function
    ''' <summary>
    ''' Converts Date type to a Long number from its base day of 12/30/1899
    ''' </summary>
    ''' <param name="vDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Date2Long(ByVal vDate As Date) As Long
        ' Example: 12/31/1899 gives 1, and dates before the base give negative numbers.
        Return DateDiff(DateInterval.Day, CDate("12/30/1899"), vDate)
    End Function

    ''' <summary>
    ''' Converts a Long number from base day 12/30/1899 to a Date
    ''' type.
    ''' </summary>
    ''' <param name="vLong">Number of days to calculate from 12/30/1899</param>
    ''' <returns>Date</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function Long2Date(ByVal vLong As Long) As Date
        ' Inverse of Date2Long: Long2Date(Date2Long(d)) returns the date part of d.
        Return DateAdd(DateInterval.Day, vLong, CDate("12/30/1899"))
    End Function

End Module
