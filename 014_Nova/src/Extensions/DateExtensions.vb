Imports System.Runtime.CompilerServices
Imports System.Globalization

Namespace Extensions
Public Module DateExtensions
    ''' <summary>
    ''' Invariant Gregorian calendar, so week numbers do not depend on the current thread culture.
    ''' </summary>
    Private invariantCultureCalendar As Calendar = CultureInfo.InvariantCulture.Calendar

    ''' <summary>
    ''' Stellt fest, ob das DateTime Objekt in einem gültigen Bereich liegt 
    ''' </summary>
    <Extension> Public Function IsValidSQLServerDateTime(ByVal value As DateTime) As Boolean
        'Infos: 
        'SQL Server DateTime
        ' DateTime Min. 01.01.1753  Max. 31.12.9999

        ' ReSharper disable RedundantArgumentName
        Dim minDateTime As DateTime = New DateTime(ticks:=552877920000000000L)     '01.01.1753 00:00:00
        ' Both bounds are inclusive, but the upper bound is midnight of the last day, so any later
        ' time on that day returns false.
        Dim maxDateTime As DateTime = New DateTime(ticks:=3155378112000000000L)    '31.12.9999 00:00:00 
        ' ReSharper restore RedundantArgumentName

        If DateTime.Compare(value, minDateTime) < 0 Or DateTime.Compare(value, maxDateTime) > 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Gibt den ersten Tag des Vormonates für bzw Datum zurück
    ''' </summary>
    ''' <param name="value">Extendee</param>
    ''' <returns>Erster Tag des Vormonates für eine Datumswert</returns>
    <Extension> Public Function GetFirstDayOfPreviousMonth(ByVal value As DateTime) As DateTime
        Dim tmp As New DateTime()
        ' AddMonths clamps the day to the target month's length, e.g. 31 March gives 28 or 29
        ' February; the next line then moves to day 1. The time of day is kept.
        tmp = value.AddMonths(-1)
        tmp = tmp.AddDays(-tmp.Day + 1)
        Return tmp

    End Function

    ''' <summary>
    ''' Gibt den letzten Tag des Vormonates für bzw Datum zurück
    ''' </summary>
    ''' <param name="value">Extendee</param>
    ''' <returns>Letzte Tag des Vormonates für eine Datumswert</returns>
    <Extension> Public Function GetLastDayOfPreviousMonth(ByVal value As DateTime) As DateTime
        Dim tmp As New DateTime()
        tmp = value.AddMonths(-1)

        ' Days left in the previous month, e.g. 15 March goes to 15 February and 13 or 14 days are
        ' added; 31 March goes to the clamped last day and adds 0. The time of day is kept.
        Dim days As Integer = DateTime.DaysInMonth(tmp.Year, tmp.Month) - tmp.Day
        tmp = tmp.AddDays(days)

        Return tmp

    End Function


    ''' <summary>
    ''' Gets the Kalenderwoche for a date
    ''' </summary>
    ''' <param name="fromDate">The date to calculate on</param>
    ''' <returns>The Kalenderwoche for the date according to ISO-8601</returns>
    <Extension> Public Function GetIso8601WeekOfYear(ByVal fromDate As DateTime) As Integer
        Dim dayOfWeek As DayOfWeek = invariantCultureCalendar.GetDayOfWeek(fromDate)
        ' Moving Monday to Wednesday onto Thursday to Saturday of the same week makes
        ' FirstFourDayWeek agree with ISO 8601 at year ends, so a Monday on 29 to 31 December
        ' counts as week 1 of the next year.
        If (dayOfWeek >= DayOfWeek.Monday AndAlso dayOfWeek <= DayOfWeek.Wednesday) Then
            fromDate = fromDate.AddDays(3)
        End If

        '' Return the week of our adjusted day
        Return invariantCultureCalendar.GetWeekOfYear(fromDate, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function

    ''' <summary>
    ''' Prüft ob ein Datum die Angabe von Uhrzeit enthält
    ''' </summary>
    <Extension()>
    Public Function HasTimePart(datum As DateTime) As Boolean

        ' Any tick after midnight counts as a time, even below one millisecond; exactly midnight
        ' returns false.
        Return datum.TimeOfDay.TotalMilliseconds > 0

    End Function

    ''' <summary>
    ''' Prüft ob ein Datum ein Datum enthält,liegt nur eine Uhrzeit vor,
    ''' dann wird immer false zurückgegeben
    ''' </summary>
    <Extension()>
    Public Function HasDatePart(datum As Date) As Boolean

        ' ToOADate gives 0 whole days for a time-only value; OA day zero itself and any earlier
        ' date also floor to 0 or less and return false.
        Return Math.Floor(datum.ToOADate()) > 0

    End Function


#Region "DateTime? To String Conversions"

    ''' <summary>
    ''' All overloads below return String.Empty for Nothing instead of throwing; without a provider
    ''' the current culture is used.
    ''' </summary>
    <Extension()>
    Public Function ToStringOrEmpty(ByVal pDate As Date?) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToString()
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal pDate As Date?, ByVal format As String) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToString(format)
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal pDate As Date?, ByVal provider As System.IFormatProvider) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToString(provider)
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal pDate As Date?, ByVal format As String, ByVal provider As System.IFormatProvider) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToString(format, provider)
        End If
    End Function

    ''' <summary>
    ''' Short and long date and time forms follow the current culture's patterns.
    ''' </summary>
    <Extension()>
    Public Function ToShortDateStringOrEmpty(ByVal pDate As Date?) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToShortDateString()
        End If
    End Function

    <Extension()>
    Public Function ToLongDateStringOrEmpty(ByVal pDate As Date?) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToLongDateString()
        End If
    End Function

    <Extension()>
    Public Function ToShortTimeStringOrEmpty(ByVal pDate As Date?) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToShortTimeString()
        End If
    End Function

    <Extension()>
    Public Function ToLongTimeStringOrEmpty(ByVal pDate As Date?) As String
        If Not pDate.HasValue Then
            Return String.Empty
        Else
            Return pDate.Value.ToLongTimeString()
        End If
    End Function

#End Region

End Module
End Namespace
