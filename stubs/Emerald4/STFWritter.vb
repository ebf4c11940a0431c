' Stand-in for STFWritter of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here. It writes an STFLog as plain text (not the maker's binary format), so that the log can be
' read back line by line. The file format:
'
'   - UTF-8 without a byte order mark; every line ends with CR LF.
'   - Every line after the first is "Key: rest": the key, a colon, a space and the rest (which
'     may be empty, and may hold spaces). Numbers use the invariant culture: "." for decimals, no
'     thousands separators; Single and Double values round-trip ("R"), integers are written
'     whole.
'
'   STF stand-in log, format 1
'   Notes: N                      N = number of note lines that follow (0 when Notes is empty)
'   <note line 1>                 the notes split at CR LF, LF or CR, each line as it is
'   ...
'   <note line N>
'   Channels: C                   C = number of channels; then six lines per channel, in order:
'   Channel: <name>
'   Rate: <samples per second>    the STFLoggingRates value as a number (Hz20 is 20)
'   Units: <units>                as given, may be empty ("Units: ")
'   Range: <mode> <min> <max>     mode "auto": STFMinMaxMode.Auto, min and max as the caller gave
'                                 them (for a viewer to fit to the values); mode
'                                 "keepresolution": STFScaleMode.KeepResolution, min and max
'                                 are the smallest and largest value (0 0 with no values)
'   Count: K                      K = number of values
'   Values: <v1> <v2> ... <vK>    separated by single spaces ("Values: " when K = 0)
'   Marks: M                      M = number of marks; then one line per mark, in order:
'   Mark: <type> <milliseconds>   type is the STFMarkType name (e.g. LoggingStarted),
'                                 milliseconds a whole number from the start of the log
'
' The text is built first and written in one go, so a failed write leaves no half-written log.

Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace GALRILOR.Emerald4

    Public NotInheritable Class STFWritter

#Region "Constants"

        Private Const m_HEADER As String = "STF stand-in log, format 1"
        Private Const m_NEWLINE As String = vbCrLf

#End Region

#Region "Writing"

        ''' <summary>
        ''' Writes log to path in the format above: True when written, False (no exception) when
        ''' it can't be (bad or unwritable path, missing log, a value that is not a number).
        ''' </summary>
        Public Shared Function WriteToFile(ByVal log As STFLog, ByVal path As String) As Boolean
            Try
                File.WriteAllText(path, PiFormatLog(log), New UTF8Encoding(False))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function PiFormatLog(ByVal log As STFLog) As String
            Dim sb As New StringBuilder
            sb.Append(m_HEADER).Append(m_NEWLINE)

            Dim notes As String() = New String() {}
            If Not String.IsNullOrEmpty(log.Notes) Then
                notes = log.Notes.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
            End If
            PiAppendLine(sb, "Notes", notes.Length.ToString(CultureInfo.InvariantCulture))
            For Each line As String In notes
                sb.Append(line).Append(m_NEWLINE)
            Next

            PiAppendLine(sb, "Channels", log.Channels.Count.ToString(CultureInfo.InvariantCulture))
            For Each c As STFChannel In log.Channels
                PiAppendLine(sb, "Channel", c.Name)
                PiAppendLine(sb, "Rate", CByte(c.Rate).ToString(CultureInfo.InvariantCulture))
                PiAppendLine(sb, "Units", c.Units)
                PiAppendLine(sb, "Range", c.RangeMode & " " & PiFormatNumber(c.Min) & " " & PiFormatNumber(c.Max))
                PiAppendLine(sb, "Count", c.Values.Length.ToString(CultureInfo.InvariantCulture))
                Dim values As New List(Of String)(c.Values.Length)
                For Each v As Object In c.Values
                    values.Add(PiFormatNumber(v))
                Next
                PiAppendLine(sb, "Values", String.Join(" ", values))
            Next

            PiAppendLine(sb, "Marks", log.Marks.Count.ToString(CultureInfo.InvariantCulture))
            For Each m As STFMark In log.Marks
                PiAppendLine(sb, "Mark", m.MarkType.ToString() & " " & m.Milliseconds.ToString(CultureInfo.InvariantCulture))
            Next
            Return sb.ToString()
        End Function

        Private Shared Sub PiAppendLine(ByVal sb As StringBuilder, ByVal key As String, ByVal rest As String)
            sb.Append(key).Append(": ").Append(rest).Append(m_NEWLINE)
        End Sub

        ''' <summary>
        ''' Single and Double round-trip; other numbers are written in their own type. Anything
        ''' that is not a number throws (caught by WriteToFile).
        ''' </summary>
        Private Shared Function PiFormatNumber(ByVal v As Object) As String
            If TypeOf v Is Single Then Return DirectCast(v, Single).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf v Is Double Then Return DirectCast(v, Double).ToString("R", CultureInfo.InvariantCulture)
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32,
                     TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal
                    Return Convert.ToString(v, CultureInfo.InvariantCulture)
            End Select
            Throw New ArgumentException("Not a number: " & v.GetType().FullName)
        End Function

#End Region

    End Class

End Namespace
