' Stand-in for the enums of the maker's GALRILOR.Emerald4 STF log library, which can't be had
' here: only the members that ConfigurationTool (CDataLog.ToSTF) and GALRILORLog's
' CreateGALRILORLogFile use.

Namespace GALRILOR.Emerald4

#Region "Enums"

    ''' <summary>
    ''' A channel's sample rate. The value is the number of samples per second, so any byte can
    ''' be cast to it (GALRILORLog does); STFWritter writes the number.
    ''' </summary>
    Public Enum STFLoggingRates As Byte
        Hz20 = 20
    End Enum

    ''' <summary>
    ''' How the range of a channel made by the seven-argument STFChannel.Create is meant. Auto: the
    ''' caller's min and max are a starting range for a viewer to fit to the values.
    ''' </summary>
    Public Enum STFMinMaxMode
        Auto
    End Enum

    ''' <summary>
    ''' How a channel made by STFChannel.Create(Of T) is scaled. KeepResolution: the values are
    ''' kept as given, and the range is their smallest and largest value.
    ''' </summary>
    Public Enum STFScaleMode
        KeepResolution
    End Enum

    ''' <summary>
    ''' The kind of an STFMark. STFWritter writes the member's name.
    ''' </summary>
    Public Enum STFMarkType
        LoggingStarted
    End Enum

#End Region

End Namespace
