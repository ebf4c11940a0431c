' Stand-in for STFMark of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: a mark of a given type at a time in milliseconds from the start of the log.

Imports System.Globalization

Namespace GALRILOR.Emerald4

    Public Class STFMark

#Region "Fields"

        Private ReadOnly m_MarkType As STFMarkType
        Private ReadOnly m_Milliseconds As UInt32

#End Region

#Region "Construction"

        ''' <summary>
        ''' v is the time of the mark in milliseconds, any number (CDataLog passes a Double). It
        ''' is rounded to a whole UInt32; a negative or too large value throws OverflowException.
        ''' </summary>
        Public Sub New(ByVal type As STFMarkType, ByVal v As Object)
            m_MarkType = type
            m_Milliseconds = Convert.ToUInt32(v, CultureInfo.InvariantCulture)
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property Milliseconds As UInt32
            Get
                Return m_Milliseconds
            End Get
        End Property

        Friend ReadOnly Property MarkType As STFMarkType
            Get
                Return m_MarkType
            End Get
        End Property

#End Region

    End Class

End Namespace
