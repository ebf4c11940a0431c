' Stand-in for STFLog of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: the notes, channels and marks of one log, written by STFWritter.

Imports System.Collections.Generic

Namespace GALRILOR.Emerald4

    Public Class STFLog

#Region "Fields"

        Private ReadOnly m_Channels As New List(Of STFChannel)
        Private ReadOnly m_Marks As New List(Of STFMark)

#End Region

#Region "Properties"

        ''' <summary>Free text; line breaks (CR LF, LF or CR) are kept as separate lines.</summary>
        Public Property Notes As String

        ''' <summary>The channels, written in list order.</summary>
        Public ReadOnly Property Channels As List(Of STFChannel)
            Get
                Return m_Channels
            End Get
        End Property

        ''' <summary>The marks, written in list order.</summary>
        Public ReadOnly Property Marks As List(Of STFMark)
            Get
                Return m_Marks
            End Get
        End Property

#End Region

#Region "Writing"

        ''' <summary>
        ''' Writes the log through STFWritter.WriteToFile; throws an IOException when the file
        ''' can't be written.
        ''' </summary>
        Public Sub WriteToFile(ByVal path As String)
            If Not STFWritter.WriteToFile(Me, path) Then
                Throw New System.IO.IOException("Unable to write the log to " & path)
            End If
        End Sub

#End Region

    End Class

End Namespace
