' Stand-in for STFChannel of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: one named channel of samples at a fixed rate, with its units and range. The values are
' kept as the caller's numbers (the array itself, in its own element type).

Imports System.Globalization

Namespace GALRILOR.Emerald4

    Public Class STFChannel

#Region "Construction"

        Private Sub New(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As Array, ByVal rangeMode As String, ByVal min As Object, ByVal max As Object)
            Me.Name = name
            Me.Rate = rate
            Me.Units = units
            Me.Values = values
            Me.RangeMode = rangeMode
            Me.Min = min
            Me.Max = max
        End Sub

        ''' <summary>
        ''' A channel whose range is the caller's min and max, marked "auto" (CDataLog.ToSTF).
        ''' values is any one-dimensional array of numbers (CDataLog passes UInt16() and Single()).
        ''' </summary>
        Public Shared Function Create(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As Array, ByVal mode As STFMinMaxMode, ByVal min As Double, ByVal max As Double) As STFChannel
            Return New STFChannel(name, rate, units, values, "auto", min, max)
        End Function

        ''' <summary>
        ''' A channel whose range is the smallest and largest of its values (0 and 0 when it has
        ''' none), marked "keepresolution" (GALRILORLog passes Single(), Integer() and UInteger()).
        ''' </summary>
        Public Shared Function Create(Of T)(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As T(), ByVal scale As STFScaleMode) As STFChannel
            Dim min As Object = 0
            Dim max As Object = 0
            If values.Length > 0 Then
                min = values(0)
                max = values(0)
                For Each v As T In values
                    If PiToDouble(v) < PiToDouble(min) Then min = v
                    If PiToDouble(v) > PiToDouble(max) Then max = v
                Next
            End If
            Return New STFChannel(name, rate, units, values, "keepresolution", min, max)
        End Function

        Private Shared Function PiToDouble(ByVal v As Object) As Double
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        End Function

#End Region

#Region "Properties (for STFWritter)"

        Friend ReadOnly Property Name As String
        Friend ReadOnly Property Rate As STFLoggingRates
        Friend ReadOnly Property Units As String
        Friend ReadOnly Property Values As Array
        ''' <summary>"auto" or "keepresolution".</summary>
        Friend ReadOnly Property RangeMode As String
        Friend ReadOnly Property Min As Object
        Friend ReadOnly Property Max As Object

#End Region

    End Class

End Namespace
