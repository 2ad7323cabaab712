' Declares entry points into the native astro32 library for horizon and equatorial coordinate
' transforms, calendar and MJD conversion, sidereal time, nutation, refraction and date or angle
' formatting. It also holds astronomical constants and pure VB helpers that convert between
' degrees, radians and hours and format angles as sexagesimal text. Most native routines hand
' results back through ByRef parameters rather than a return value. Option Strict Off lets hrdeg,
' FmtSexa and FmtSexaHour, which lack an As clause, return Object.
Option Strict Off
Option Explicit On
#Region "Astro32.dll Function declerations"
Module Astro32

    ''' <summary>
    ''' Converts altitude and azimuth at the given latitude into hour angle and declination, written
    ''' into ha and Dec. hadec_aa below does the reverse.
    ''' </summary>
    Declare Sub aa_hadec Lib "astro32" Alias "aa_hadec" (ByVal lat As Double, ByVal Alt As Double, ByVal Az As Double, ByRef ha As Double, ByRef Dec As Double)
    Declare Sub cal_mjd Lib "astro32" Alias "cal_mjd" (ByVal mn As Long, ByVal dy As Double, ByVal yr As Long, ByRef mjd As Double)
    Declare Function delra Lib "astro32" Alias "delra" (ByVal dRA As Double) As Double
    Declare Function delta_t Lib "astro32" Alias "deltat" (ByVal mjd As Double) As Double
    ''' <summary>
    ''' The fmt_ routines write their text into the ByRef buf string instead of returning it.
    ''' </summary>
    Declare Sub fmt_mjd Lib "astro32" Alias "fmt_mjd" (ByRef buf As String, ByVal mjd As Double, ByVal pref As Long)
    Declare Sub fmt_sexa Lib "astro32" Alias "fmt_sexa" (ByRef buf As String, ByVal val As Double, ByVal w As Long, ByVal fracbase As Long)
    Declare Sub gst_utc Lib "astro32" Alias "gst_utc" (ByVal mjd As Double, ByVal gst As Double, ByRef utc As Double)
    Declare Sub hadec_aa Lib "astro32" Alias "hadec_aa" (ByVal lat As Double, ByVal ha As Double, ByVal Dec As Double, ByRef Alt As Double, ByRef Az As Double)
    Declare Function mdy_vb Lib "astro32" Alias "mdy_vb" (ByRef mdy As String) As Date
    Declare Function mjd_2000 Lib "astro32" Alias "mjd_2000" () As Double
    Declare Sub mjd_cal Lib "astro32" Alias "mjd_cal" (ByVal mjd As Double, ByRef mn As Long, ByRef dy As Double, ByRef Yr As Long)
    Declare Function mjd_day Lib "astro32" Alias "mjd_day" (ByVal jd As Double) As Double
    Declare Function mjd_dow Lib "astro32" Alias "mjd_dow" (ByVal mjd As Double, ByRef dow As Long) As Long
    Declare Sub mjd_dpm Lib "astro32" Alias "mjd_dpm" (ByVal mjd As Double, ByRef ndays As Long)
    Declare Function mjd_hr Lib "astro32" Alias "mjd_hr" (ByVal jd As Double) As Double
    Declare Function mjd_vb Lib "astro32" Alias "mjd_vb" (ByVal mjd As Double) As Date
    Declare Sub mjd_year Lib "astro32" Alias "mjd_year" (ByVal mjd As Double, ByRef Yr As Double)
    Declare Function now_lst Lib "astro32" Alias "now_lst" (ByVal lng As Double) As Double
    Declare Function now_mjd Lib "astro32" Alias "now_mjd" () As Double
    Declare Sub nut_eq Lib "astro32" Alias "nut_eq" (ByVal mjd As Double, ByRef RA As Double, ByRef Dec As Double)
    Declare Sub nut Lib "astro32" Alias "nutation" (ByVal mjd As Double, ByRef deps As Double, ByRef dpsi As Double)
    Declare Sub obliq Lib "astro32" Alias "obliquity" (ByVal mjd As Double, ByRef eps As Double)
    ''' <summary>
    ''' Adjusts v in place, using r as the bound of the range.
    ''' </summary>
    Declare Sub range Lib "astro32" Alias "range" (ByRef v As Double, ByVal r As Double)
    Declare Sub refract Lib "astro32" Alias "refract" (ByVal pr As Double, ByVal tr As Double, ByVal ta As Double, ByRef aa As Double)
    Declare Function scn_date Lib "astro32" Alias "scn_date" (ByRef dtstr As String, ByRef m As Long, ByRef d As Double, ByRef y As Long, ByVal pref As Long)
    Declare Function scn_sexa Lib "astro32" Alias "scn_sexa" (ByVal o As Double, ByRef sexa As String) As Double
    Declare Sub rnd_second Lib "astro32" Alias "rnd_second" (ByRef t As Double)
    Declare Function tz_name Lib "astro32" Alias "tz_name" (ByRef buf As String, ByVal pref As Long) As Long
    Declare Sub unrefract Lib "astro32" Alias "unrefract" (ByVal pr As Double, ByVal tr As Double, ByVal aa As Double, ByRef ta As Double)
    Declare Sub utc_gst Lib "astro32" Alias "utc_gst" (ByVal mjd As Double, ByVal utc As Double, ByRef gst As Double)
    Declare Function utc_offs Lib "astro32" Alias "utc_offs" () As Long
    Declare Function vb_mjd Lib "astro32" Alias "vb_mjd" (ByVal d As Date) As Double
    Declare Sub year_mjd Lib "astro32" Alias "year_mjd" (ByVal Y As Double, ByRef mjd As Double)
    Public Const PI As Double = 3.14159265358979
    Public Const SIDRATE As Double = 0.9972695677 ' sidereal rate, solar seconds per sidereal second
    Public Const SPD As Double = 86400.0 ' seconds per day
    Public Const MJD0 As Double = 2415020.0 ' mjd zero -- jd at noon of Dec 31, 1899
    ''' <summary>
    ''' Added to MJD0 it gives 2451545.0, the Julian date of the J2000 epoch, so it is J2000
    ''' expressed as an MJD.
    ''' </summary>
    Public Const J2000 As Double = 36525.0
    Public Const DATE_YMD As Integer = 0
    Public Const DATE_MDY As Integer = 1
    Public Const DATE_DMY As Integer = 2
    Public Const DATE_UTCTZ As Integer = 3
    Public Const DATE_LOCALTZ As Integer = 4

    '--------------------- convertions
    Function degrad(ByVal d As Double) As Double
        ' Scales by PI/180, so 180 gives PI and 90 gives PI/2.
        degrad = d * PI / 180
    End Function

    Function raddeg(ByVal r As Double) As Double
        raddeg = r * 180 / PI
    End Function

    ''' <summary>
    ''' One hour of right ascension or hour angle is 15 degrees because 24 × 15 = 360. With no As
    ''' clause this returns Object.
    ''' </summary>
    Function hrdeg(ByVal h As Double)
        hrdeg = h * 15
    End Function

    Function deghr(ByVal d As Double) As Double
        deghr = d / 15
    End Function

    ''' <summary>
    ''' Composes the two scalings, so 6 h becomes 90° and then PI/2.
    ''' </summary>
    Function hrrad(ByVal h As Double) As Double
        hrrad = degrad(hrdeg(h))
    End Function

    ''' <summary>
    ''' Inverse of hrrad: PI/2 becomes 90° and then 6 h.
    ''' </summary>
    Function radhr(ByVal r As Double) As Double
        radhr = deghr(raddeg(r))
    End Function

    ''' <summary>
    ''' Splits the absolute value into whole degrees, minutes and seconds by repeated truncation, so
    ''' seconds are cut off, not rounded. For example, 12.75 gives m=12, then 0.75×60=45 minutes,
    ''' then 0 seconds, producing "012°45'00''". Degrees are padded to three digits.
    ''' </summary>
    Function FmtSexa(ByVal n As Double, ByVal ShowPlus As Boolean)
        On Error Resume Next
        Dim m As Integer
        Dim d As String
        Dim s As String
        Dim out_ As String
        Dim Sign As String
        Sign = "+"
        If (n < 0) Then
            n = -n
            Sign = "-"
        End If
        ' Fix truncates toward zero. Because n was made non-negative above, this acts as a floor.
        m = Fix(n)
        d = Format$(m, "000")
        n = (n - m) * 60
        m = Fix(n)
        s = Format$(m, "00")
        n = (n - m) * 60
        m = Fix(n)
        out_ = Format$(m, "00")
        out_ = d & "°" & s & "'" & out_ & "''"
        FmtSexa = out_
        ' Negative values always get "-". Positive values get "+" only when ShowPlus is True, so
        ' 12.75 with ShowPlus False has no sign.
        If ShowPlus = True Or Sign = "-" Then
            FmtSexa = Sign & FmtSexa
        End If
    End Function

    ''' <summary>
    ''' Same truncating split as FmtSexa, but with two-digit hours and h, m and s markers. For
    ''' example, 5.5 gives "05h30m00s", and "+05h30m00s" with ShowPlus True. Values of 100 or more
    ''' still print all their digits.
    ''' </summary>
    Function FmtSexaHour(ByVal n As Double, ByVal ShowPlus As Boolean)
        On Error Resume Next
        Dim m As Integer
        Dim d As String
        Dim s As String
        Dim out_ As String
        Dim Sign As String
        Sign = "+"
        ' The sign is taken off first so the truncations below work on a positive value. It is put
        ' back only at the end.
        If (n < 0) Then
            n = -n
            Sign = "-"
        End If
        m = Fix(n)
        d = Format$(m, "00")
        n = (n - m) * 60
        m = Fix(n)
        s = Format$(m, "00")
        n = (n - m) * 60
        m = Fix(n)
        out_ = Format$(m, "00")
        out_ = d & "h" & s & "m" & out_ & "s"
        FmtSexaHour = out_
        ' Same sign rule as FmtSexa: "-" always for negatives, and "+" only when asked for.
        If ShowPlus = True Or Sign = "-" Then
            FmtSexaHour = Sign & FmtSexaHour
        End If
    End Function

End Module
#End Region
