''' <summary>
''' Does not inherit IDevice; every member is a parameterless Sub, so no result returns to the
''' caller.
''' </summary>
Public Interface IUCDevice

    ' Download configuration to device
    Sub DownloadConfiguration()

    ' Upload configuration from device
    Sub UploadConfiguration()

    ' Update firmware on device
    Sub UpdateFirmware()

    ' Download datalogger data
    Sub DownloadData()

    ' Upload datalogger data
    Sub UploadData()

    ' Show device options
    Sub ShowOptionsDialog()

    ' Clear logged data
    Sub ClearLoggedData()

    ' Save logged data to file
    Sub SaveLoggedData()

    ' Reset device to factory state
    Sub ResetToFactory()

End Interface
