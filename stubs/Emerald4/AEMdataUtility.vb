' Stand-in for AEMdataUtility of the maker's GALRILOR.Emerald4 library, which can't be had here.
' The AEMdata viewer it opens a log in can't be had either, so it only reports the request.

Namespace GALRILOR.Emerald4

    Public NotInheritable Class AEMdataUtility

#Region "Viewer"

        ''' <summary>
        ''' Writes one line to standard output:
        ''' "AEMdata stand-in asked to open: &lt;path&gt;".
        ''' </summary>
        Public Shared Sub OpenInExistingAEMdata(ByVal path As String)
            Console.WriteLine("AEMdata stand-in asked to open: " & path)
        End Sub

#End Region

    End Class

End Namespace
