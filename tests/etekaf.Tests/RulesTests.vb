''' <summary>
''' Checks the Persian calendar and letter helpers on fixed dates: 20 March 2024 is Wednesday 1
''' Farvardin 1403, the weekday is written only when asked for, dates are zero-padded year, month,
''' day with slashes or with hyphens, an omitted date means today, and yeh and kaf convert both ways
''' after trimming.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub Persian_date_string_names_the_weekday_and_month()
        Assert.Equal("چهارشنبه 01 فروردين ماه 1403", etekaf.persian.PersianDateString(#3/20/2024#, True))
        Assert.Equal("جمعه 21 دي ماه 1403", etekaf.persian.PersianDateString(#1/10/2025#, True))
        Assert.Equal("21 دي ماه 1403", etekaf.persian.PersianDateString(#1/10/2025#))
    End Sub

    <Fact>
    Public Sub Persian_dates_are_padded_and_an_omitted_date_is_today()
        Assert.Equal("1403/10/01", etekaf.persian.PersianDate(#12/21/2024#))
        Assert.Equal("1403-10-01", etekaf.connection_codes.MiladiToShamsi(#12/21/2024#))
        Assert.Equal(etekaf.persian.PersianDate(Today), etekaf.persian.PersianDate())
    End Sub

    <Fact>
    Public Sub Arabic_and_Persian_yeh_and_kaf_convert_both_ways_and_trim()
        Assert.Equal("یک کتاب", etekaf.yk.ConvertCharArabicToPersian(" يك كتاب "))
        Assert.Equal("يك كتاب", etekaf.yk.ConvertCharPersianToArabic(" یک کتاب "))
    End Sub

End Class
