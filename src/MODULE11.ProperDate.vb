Partial Module MODULE11

    ''' <summary>
    ''' GetProperDate rewrites a date string as month/day/year by reading three runs of characters
    ''' that IsNumber accepts. Setting force makes it convert even when the culture's short date
    ''' starts with the month.
    ''' </summary>
    Function GetProperDate(ByVal datestr As String, ByVal force As Boolean) As String

        Dim culture As System.Globalization.DateTimeFormatInfo
        Dim format As String
        ' The current culture is read on every call, so a culture change on the thread affects the
        ' next call.
        culture = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        format = culture.ShortDatePattern
        ' Only the first pattern character is tested, case-insensitively, so "M/d/yyyy" returns
        ' the input untouched. The check uses the formatting culture's pattern, not the UI
        ' culture's.
        If format.Substring(0, 1).ToLower = "m" And force = False Then
            ' The culture check comes before any parsing, so here a year-first string such as
            ' "2023-05-17" comes back unchanged.
            GetProperDate = datestr
        Else

            Dim i As Short
            Dim day As String
            Dim month As String
            Dim year As String
            ' Each part starts empty and only gains characters, so a part that finds no digits
            ' stays empty in the result.
            i = 0
            day = ""
            month = ""
            year = ""
            ' Only years 1901 to 2099 count as year-first. A leading 1900 or 2100 is read as
            ' day-month-year.
            If IsNumber(Left(datestr, 4)) = True AndAlso
              CInt(Left(datestr, 4)) > 1900 AndAlso
              CInt(Left(datestr, 4)) < 2100 Then
                ' Each loop appends characters from i until IsNumber rejects one or the string
                ' ends. The rejected character is the separator skipped next. With no separators,
                ' "20230517" puts all eight digits into year and gives "//20230517".
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        year = year & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                ' Exactly one separator character is skipped, so "2023--05-17" leaves the month
                ' empty.
                i = i + 1
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        month = month & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                i = i + 1
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        day = day & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                i = i + 1
            Else
                ' For "17.05.2023" this branch reads day 17, month 05 and year 2023, giving
                ' "05/17/2023".
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        day = day & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                i = i + 1
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        month = month & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                i = i + 1
                ' Anything after the year's digits is dropped, so "17.05.2023 10:30" also gives
                ' "05/17/2023".
                Do While i < datestr.Length
                    If IsNumber(datestr.Substring(i, 1)) Then
                        year = year & datestr.Substring(i, 1)
                    Else
                        Exit Do
                    End If
                    i = i + 1
                Loop
                i = i + 1
            End If
            ' The parts are not checked or padded. "2023-05-17" gives "05/17/2023", and "17.5"
            ' gives "5/17/".
            GetProperDate = month & "/" & day & "/" & year
        End If

    End Function

End Module
