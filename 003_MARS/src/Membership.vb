''' <summary>
''' Computes membership and renewal dates from the settings held in gMainForm.theLocalSetting.
''' MembershipStartDate moves a date to the configured start day. MembershipEndDate adds the
''' configured period to a start date and then applies one of three end rules. RenewalStartDate and
''' RenewalEndDate work out the next period from an existing end date and an activity date, and they
''' reuse the first two functions to do it. LastDayOfMonth supplies month lengths to the start and
''' end rules, and every result depends on those settings being loaded before any call.
''' </summary>
Module Membership
    Public Function MembershipStartDate(ByVal theDate As Date) As Date
        Dim dteHoldDate, dteReturnDate As Date
        Dim lngLastDayOfMonth As Integer

        dteHoldDate = theDate
        ' Start type 1 keeps the given date unchanged; any other type moves it to a configured day
        ' in the same month, never into another month.
        If gMainForm.theLocalSetting.MembershipStartsType = 1 Then
            dteReturnDate = dteHoldDate
        Else
            'now get the total length of the last month
            If gMainForm.theLocalSetting.MembershipStartsOnDay = 31 Then
                'this essentially says always use the last day of the month
                lngLastDayOfMonth = LastDayOfMonth(dteHoldDate, False)
                ' For 10 Apr 2024 the month has 30 days, so the start becomes 30 Apr 2024.
                dteHoldDate = DateSerial(Year(dteHoldDate), Month(dteHoldDate), lngLastDayOfMonth)
            Else
                ' A day past the month's end gives its last day, e.g. day 30 in February 2023
                ' gives 28 Feb 2023.
                dteHoldDate = DateSerial(Year(dteHoldDate), Month(dteHoldDate), Math.Min(gMainForm.theLocalSetting.MembershipStartsOnDay, LastDayOfMonth(dteHoldDate, False)))
            End If
            dteReturnDate = dteHoldDate
        End If
        Return dteReturnDate
    End Function
    Public Function MembershipEndDate(ByVal dtMSStartDate As Date) As Date
        Dim dteMSEndDate As Date
        Dim lngLastDayOfMonth As Integer

        ' Period types other than "Years" and "Months" leave dteMSEndDate at the Date default.
        ' DateAdd by months clamps to the month's end, so 31 Jan 2024 plus one month gives 29 Feb
        ' 2024.
        If gMainForm.theLocalSetting.MembershipPeriodType = "Years" Then
            dteMSEndDate = DateAdd(DateInterval.Year, gMainForm.theLocalSetting.MembershipPeriodNumber, dtMSStartDate)
        ElseIf gMainForm.theLocalSetting.MembershipPeriodType = "Months" Then
            dteMSEndDate = DateAdd(DateInterval.Month, gMainForm.theLocalSetting.MembershipPeriodNumber, dtMSStartDate)
        End If

        If gMainForm.theLocalSetting.MembershipEndsType = 1 Then
            dteMSEndDate = dteMSEndDate 'Start date plus interval
        ElseIf gMainForm.theLocalSetting.MembershipEndsType = 2 Then
            ' Type 2 ends the day before the anniversary: a start of 1 Mar 2024 with one year
            ' gives 1 Mar 2025, then 28 Feb 2025.
            dteMSEndDate = DateAdd(DateInterval.Day, -1, dteMSEndDate)
        ElseIf gMainForm.theLocalSetting.MembershipEndsType = 3 Then
            ' Type 3 keeps the month and year of start plus period but replaces the day, and any
            ' day above 28 means the month's last day. So day 30 with 10 Feb 2023 gives 28 Feb
            ' 2023, while day 15 with 10 Mar 2024 gives 15 Mar 2024.
            If gMainForm.theLocalSetting.MembershipEndsOnDay > 28 Then
                lngLastDayOfMonth = LastDayOfMonth(dteMSEndDate, False)
                dteMSEndDate = DateSerial(Year(dteMSEndDate), _
                                          Month(dteMSEndDate), _
                                          lngLastDayOfMonth)
            Else
                dteMSEndDate = DateSerial(Year(dteMSEndDate), _
                                          Month(dteMSEndDate), _
                                          gMainForm.theLocalSetting.MembershipEndsOnDay)
            End If
        End If
        Return dteMSEndDate
    End Function
    Public Function RenewalStartDate(ByVal dtMSEndingDate As Date, _
            ByVal dtActivityDate As Date, _
            ByVal UseToday As Boolean) As Date
        Dim dteRenewalStart As Date
        Dim dtToday As Date

        'now, determine the Renewal Start Date: normally,
        'the Renewal Start date = Membership Start Date
        'however, it can change - lets look at it
        If UseToday = True Then
            dtToday = Now.Date
        Else
            dtToday = dtActivityDate
        End If


        ' While the activity falls on or before the current end, the renewal continues straight
        ' on. Type 1 reuses the end date itself, and types 2 and 3 start the next day, so an end
        ' of 28 Feb 2025 gives 1 Mar 2025.
        If dtActivityDate <= dtMSEndingDate Then
            If gMainForm.theLocalSetting.MembershipEndsType = 1 Then
                dteRenewalStart = dtMSEndingDate
            ElseIf gMainForm.theLocalSetting.MembershipEndsType = 2 Then
                dteRenewalStart = DateAdd(DateInterval.Day, 1, dtMSEndingDate)
            ElseIf gMainForm.theLocalSetting.MembershipEndsType = 3 Then
                dteRenewalStart = DateAdd(DateInterval.Day, 1, dtMSEndingDate)
            End If
        End If

        ' After the end date, RenewalStartsOnDay 2 continues from the old end as above, and 1
        ' restarts from the activity date moved by MembershipStartDate. Other values leave the
        ' result at the Date default.
        If dtActivityDate > dtMSEndingDate Then
            'if (a) we join after the start and (b) we want the renewal to start
            'at the end of the membership period.. 
            If gMainForm.theLocalSetting.RenewalStartsOnDay = 2 Then
                If gMainForm.theLocalSetting.MembershipEndsType = 1 Then
                    dteRenewalStart = dtMSEndingDate
                ElseIf gMainForm.theLocalSetting.MembershipEndsType = 2 Then
                    dteRenewalStart = DateAdd(DateInterval.Day, 1, dtMSEndingDate)
                ElseIf gMainForm.theLocalSetting.MembershipEndsType = 3 Then
                    dteRenewalStart = DateAdd(DateInterval.Day, 1, dtMSEndingDate)
                End If
            ElseIf gMainForm.theLocalSetting.RenewalStartsOnDay = 1 Then
                dteRenewalStart = MembershipStartDate(dtActivityDate)
            End If
        End If

        Return dteRenewalStart
    End Function

    'FUNCTION: Determine the renewal end date for a member
    Public Function RenewalEndDate(ByVal dtMSEndingDate As Date, _
            ByVal dtActivityDate As Date, _
            ByVal UseToday As Boolean) As Date
        Dim dteRenewalEnd As Date
        Dim dtToday As Date

        If UseToday = True Then
            dtToday = Now.Date
        Else
            dtToday = dtActivityDate
        End If

        ' Each branch feeds MembershipEndDate the start that RenewalStartDate would pick. For type
        ' 2 the day added here cancels the day MembershipEndDate subtracts: an end of 28 Feb 2025
        ' with one year gives a start of 1 Mar 2025 and an end of 28 Feb 2026.
        If dtActivityDate > dtMSEndingDate And gMainForm.theLocalSetting.RenewalStartsOnDay = 2 Then
            If gMainForm.theLocalSetting.MembershipEndsType = 2 Then
                dteRenewalEnd = MembershipEndDate(DateAdd(DateInterval.Day, 1, dtMSEndingDate))
            Else
                dteRenewalEnd = MembershipEndDate(dtMSEndingDate)
            End If
        End If

        ' A lapsed member restarting on the activity date gets a full period counted from
        ' MembershipStartDate of that date.
        If dtActivityDate > dtMSEndingDate And gMainForm.theLocalSetting.RenewalStartsOnDay = 1 Then
            dteRenewalEnd = MembershipEndDate(MembershipStartDate(dtActivityDate))
        End If

        If dtActivityDate <= dtMSEndingDate Then
            If gMainForm.theLocalSetting.MembershipEndsType = 2 Then
                dteRenewalEnd = MembershipEndDate(DateAdd(DateInterval.Day, 1, dtMSEndingDate))
            Else
                dteRenewalEnd = MembershipEndDate(dtMSEndingDate)
            End If
        End If

        Return dteRenewalEnd
    End Function
    Public Function LastDayOfMonth(ByVal dtDate As Date, ByVal UseToday As Boolean) As Integer
        Dim lngLastDayOfMonth As Integer
        Dim dtToday As Date

        If UseToday = True Then
            dtToday = Now.Date
        Else
            dtToday = dtDate
        End If

        ' With UseToday set, the month comes from today instead of dtDate; any date in February
        ' 2024 returns 29.
        lngLastDayOfMonth = System.DateTime.DaysInMonth(Year(dtToday), Month(dtToday))
        Return lngLastDayOfMonth

    End Function

End Module
