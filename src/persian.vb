''' <summary>
''' Turns a date into Persian calendar text, either numeric as year/month/day or spelled out with
''' the month name and optionally the weekday. Both functions substitute the current moment for an
''' omitted date, build the same zero-padded numeric string, and return an empty string if anything
''' throws.
''' </summary>
Module persian

    Public Function PersianDate(Optional ByVal InDate As Date = Nothing) As String
        Try
            ' An omitted argument is Date.MinValue, year 1, so it becomes Now; a genuine year-1
            ' date is replaced too.
            If InDate.Year <= 1 Then InDate = Now
            Dim Pc As New System.Globalization.PersianCalendar
            Dim Result As String

            Result = Pc.GetYear(InDate).ToString
            ' Right keeps the last two characters: month 7 gives "07", while 12 gives "012" cut to
            ' "12".
            Result &= "/" & Right("0" & Pc.GetMonth(InDate).ToString, 2)
            Result &= "/" & Right("0" & Pc.GetDayOfMonth(InDate).ToString, 2)
            Return Result
        Catch ex As Exception
            Return ""

        End Try
    End Function

    Public Function PersianDateString(Optional ByVal InDate As Date = Nothing, Optional ByVal ShowDayWeek As Boolean = False) As String

        Try
            If InDate.Year <= 1 Then InDate = Now

            Dim PC As New System.Globalization.PersianCalendar()

            Dim Result As String = CStr(PC.GetYear(InDate))
            Result &= "/" & Right("0" & CStr(PC.GetMonth(InDate)), 2)
            Result &= "/" & Right("0" & CStr(PC.GetDayOfMonth(InDate)), 2)

            ' The added space leaves the day element as "05 " when splitting "1402/07/05 ", which
            ' separates the day from the month name appended after it.
            Dim strDate() As String = Split(Result & " ", "/")
            ' Cleared so the text starts with the weekday, or directly with the day.
            Result = ""


            If ShowDayWeek Then
                Select Case PC.GetDayOfWeek(InDate)
                    Case DayOfWeek.Monday
                        Result = "دوشنبه "
                    Case DayOfWeek.Tuesday
                        Result = "سه شنبه "
                    Case DayOfWeek.Wednesday
                        Result = "چهارشنبه "
                    Case DayOfWeek.Thursday
                        Result = "پنج شنبه "
                    Case DayOfWeek.Friday
                        Result = "جمعه "
                    Case DayOfWeek.Saturday
                        Result = "شنبه "
                    Case DayOfWeek.Sunday
                        Result = "يکشنبه "
                End Select
            End If

            Result &= strDate(2)

            Select Case strDate(1)
                Case "01"
                    Result &= "فروردين"
                Case "02"
                    Result &= "ارديبهشت"
                Case "03"
                    Result &= "خرداد"
                Case "04"
                    Result &= "تير"
                Case "05"
                    Result &= "مرداد"
                Case "06"
                    Result &= "شهريور"
                Case "07"
                    Result &= "مهر"
                Case "08"
                    Result &= "آبان"
                Case "09"
                    Result &= "آذر"
                Case "10"
                    Result &= "دي"
                Case "11"
                    Result &= "بهمن"
                Case "12"
                    Result &= "اسفند"
            End Select

            ' The final order is optional weekday, day, month name, a fixed word, then the year.
            Result &= " ماه " & strDate(0)

            Return Result
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
