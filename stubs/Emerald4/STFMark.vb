' Stand-in for STFMark of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: a mark of a given type at a time in milliseconds from the start of the log.

Imports System.Globalization

Namespace GALRILOR.Emerald4

    Public Class STFMark

#Region "Construction"

        Public Sub New(ByVal type As STFMarkType, ByVal v As Object)
            MarkType = type
            Milliseconds = Convert.ToUInt32(v, CultureInfo.InvariantCulture)
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property Milliseconds As UInt32
        Friend ReadOnly Property MarkType As STFMarkType

#End Region

    End Class

End Namespace
