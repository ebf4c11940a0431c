' Stand-in for STFChannel of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: one named channel of samples at a fixed rate, with its units and range. The values are
' kept as the caller's numbers (the array itself, in its own element type).

Imports System.Globalization

Namespace GALRILOR.Emerald4

    Public Class STFChannel

#Region "Fields"

        Private m_Name As String
        Private m_Rate As STFLoggingRates
        Private m_Units As String
        Private m_Values As Array
        Private m_RangeMode As String
        Private m_Min As Object
        Private m_Max As Object

#End Region

#Region "Construction"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A channel whose range is the caller's min and max, marked "auto" (CDataLog.ToSTF).
        ''' values is any one-dimensional array of numbers (CDataLog passes UInt16() and Single()).
        ''' </summary>
        Public Shared Function Create(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As Array, ByVal mode As STFMinMaxMode, ByVal min As Double, ByVal max As Double) As STFChannel
            Dim c As STFChannel = PiNew(name, rate, units, values)
            c.m_RangeMode = "auto"
            c.m_Min = min
            c.m_Max = max
            Return c
        End Function

        ''' <summary>
        ''' A channel whose range is the smallest and largest of its values (0 and 0 when it has
        ''' none), marked "keepresolution" (002_part passes Single(), Integer() and UInteger()).
        ''' </summary>
        Public Shared Function Create(Of T)(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As T(), ByVal scale As STFScaleMode) As STFChannel
            Dim c As STFChannel = PiNew(name, rate, units, values)
            c.m_RangeMode = "keepresolution"
            c.m_Min = 0
            c.m_Max = 0
            If values.Length > 0 Then
                c.m_Min = values(0)
                c.m_Max = values(0)
                For Each v As T In values
                    If PiToDouble(v) < PiToDouble(c.m_Min) Then c.m_Min = v
                    If PiToDouble(v) > PiToDouble(c.m_Max) Then c.m_Max = v
                Next
            End If
            Return c
        End Function

        Private Shared Function PiNew(ByVal name As String, ByVal rate As STFLoggingRates, ByVal units As String, ByVal values As Array) As STFChannel
            Dim c As New STFChannel
            c.m_Name = name
            c.m_Rate = rate
            c.m_Units = units
            c.m_Values = values
            Return c
        End Function

        Private Shared Function PiToDouble(ByVal v As Object) As Double
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        End Function

#End Region

#Region "Properties (for STFWritter)"

        Friend ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property

        Friend ReadOnly Property Rate As STFLoggingRates
            Get
                Return m_Rate
            End Get
        End Property

        Friend ReadOnly Property Units As String
            Get
                Return m_Units
            End Get
        End Property

        Friend ReadOnly Property Values As Array
            Get
                Return m_Values
            End Get
        End Property

        ''' <summary>"auto" or "keepresolution".</summary>
        Friend ReadOnly Property RangeMode As String
            Get
                Return m_RangeMode
            End Get
        End Property

        Friend ReadOnly Property Min As Object
            Get
                Return m_Min
            End Get
        End Property

        Friend ReadOnly Property Max As Object
            Get
                Return m_Max
            End Get
        End Property

#End Region

    End Class

End Namespace
