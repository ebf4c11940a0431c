' Implements the device control's log saving, factory reset, incoming-message dispatch and gauge
' appearance settings. Messages from the comms manager are marshalled onto the UI thread, where
' device and gauge configuration are loaded into the sliders and radio groups. Edits to those
' controls flow back into GaugeConfigurationData and redraw the preview gauges. The colour sliders
' and the preset radio group keep each other in sync through PiSetGaugeColor and
' PiCheckPresetColors. The m_DeviceDataInitialized and m_GaugeDataInitialized flags record which
' configuration blocks the device has already sent.
Imports System.Runtime.InteropServices
Imports UsbLibrary
Imports GALRILOR.Emerald4
Imports DevComponents.DotNetBar.Controls
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Resources
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Localization
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Drawing

Partial Public Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl
    Implements IUCDevice

    ''' <summary>
    ''' Parameterless callback type used with Me.Invoke to run a handler on the control's UI thread.
    ''' </summary>
    Private Delegate Sub m_MessageReceivedDelegate()
    Private Delegate Sub m_StatusChangedDelegate()
    ''' <summary>
    ''' Matches PiWriteDebug's signature so a debug message and its message-box flag can be passed
    ''' through Me.Invoke.
    ''' </summary>
    Private Delegate Sub m_WriteDebugDelegate(ByVal Message As String, ByVal DisplayMsgbox As Boolean)

    ''' <summary>
    ''' Lets the user save the buffered log as either a .daq log or CSV, but only when at least one
    ''' point is logged.
    ''' </summary>
    Private Sub SaveLoggedData() Implements IUCDevice.SaveLoggedData
        Dim svFD As New SaveFileDialog
        With svFD
            If m_SafetyDevice.PeriodicData.PointsLogged > 0 Then
                .Filter = "GALRILOR Log File|*.daq|Comma Separated Value|*.csv"
                .Title = "Save Data Log"
                .InitialDirectory = My.Settings.SavePath
                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    ' Filter index 1 is the first filter entry (.daq) and index 2 is CSV; the
                    ' Select below depends on this order in the filter string.
                    If .FileName = "" Then Exit Sub ' Cancel was pressed

                    Select Case .FilterIndex
                        Case 1 ' STF Selected
                            ' On a failed write the method returns before SavePath is updated, so
                            ' the remembered folder changes only after a successful save.
                            If Not m_SafetyDevice.DataLog.ToSTF(.FileName) Then
                                MsgBox("File I/O Error.  Unable to save to file to " & .FileName.ToString)
                                Exit Sub
                            Else
                                ' Stores only the folder, so the next dialog opens where this file
                                ' was saved.
                                My.Settings.SavePath = IO.Path.GetDirectoryName(.FileName)
                                My.Settings.Save()

                                If MsgBox("Open log file in AEMdata?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    AEMdataUtility.OpenInExistingAEMdata(svFD.FileName)
                                End If

                                Exit Select
                            End If
                        Case 2 ' CSV Selected
                            If Not m_SafetyDevice.DataLog.ToCSV(.FileName) Then
                                MsgBox("File I/O Error.  Unable to save to " & .FileName.ToString)
                                Exit Sub
                            Else
                                My.Settings.SavePath = IO.Path.GetDirectoryName(.FileName)
                                My.Settings.Save()
                                Exit Select
                            End If
                        Case Else
                            Exit Select
                    End Select
                End If
            Else
                MsgBox("No data currently found in buffer!")
            End If
        End With
    End Sub

    Private Sub ResetToFactory() Implements IUCDevice.ResetToFactory
        ' The first character of the version string is dropped and the rest is parsed as a
        ' Single with a decimal point, so "x1.40" gives 1.4. If the rest is not numeric, Parse throws.
        If (Single.Parse(m_CommsManager.ActiveDevice.Version.Substring(1), Globalization.CultureInfo.InvariantCulture)) >= 1.4F Then
            If MsgBox("Clicking Yes will reset all device settings back to factory defaults and reboot device." & vbCrLf & _
                    vbCrLf & "Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The reset is only queued here; it is sent later by the comms manager, and no
                ' confirmation is awaited in this method.
                m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.ResetToFactoryRequest)
            End If
        Else
            MsgBox("This feature is only available on firmware versions 1.40 and higher.  Please update your device.")
        End If
    End Sub

    ''' <summary>
    ''' Runs once per LoggedData message and adds that message's point pairs with the current device
    ''' configuration to DataLog.
    ''' </summary>
    Private Sub PiHandleLoggedDataReceive()
        m_SafetyDevice.DataLog.Add(m_SafetyDevice.LoggedData.PointPairs, m_SafetyDevice.DeviceConfigurationData) 'set a file point
        ' The label text doubles as the running count, so it must already hold an integer, or CInt
        ' throws.
        lblPointCount.Text = (CInt(lblPointCount.Text) + 1).ToString
        ' Each logged record advances the progress form by one; the bar's Maximum must cover the
        ' total number of records, or setting Value past it throws.
        m_frmProgress.prgDownload.Value += 1
    End Sub

    ''' <summary>
    ''' Receives every decoded message and routes it by ID. Me.Invoke runs each handler on the UI
    ''' thread and waits for it to finish, so controls are touched only there and in message order.
    ''' </summary>
    Private Sub PiHandleMessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object) Handles m_CommsManager.MessageReceived
        Dim eMessage As SDRxMessages.eRxMessageID
        eMessage = CType(MessageID, SDRxMessages.eRxMessageID)

        Select Case eMessage
            Case SDRxMessages.eRxMessageID.DeviceConfigurationData
                Me.Invoke(New m_MessageReceivedDelegate(AddressOf PiGetDeviceConfigurationValues))
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Device Configuration Data Received", False)

                ' Set only after the configuration has been shown, so code that checks this flag
                ' sees fully loaded values.
                m_DeviceDataInitialized = True

            Case SDRxMessages.eRxMessageID.LoggedData
                Me.Invoke(New m_MessageReceivedDelegate(AddressOf PiHandleLoggedDataReceive))
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Logged Data Received", False)


            Case SDRxMessages.eRxMessageID.GaugeConfigurationData
                Me.Invoke(New m_MessageReceivedDelegate(AddressOf PiGetGaugeConfiguration))
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Gauge Configuration Data Received", False)

                ' PiSetGaugeConfiguration refuses to copy UI values into GaugeConfigurationData
                ' until this is True, which keeps startup defaults from overwriting what the
                ' device sent.
                m_GaugeDataInitialized = True

            Case SDRxMessages.eRxMessageID.DeviceConfigurationDataACK
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Device Configuration Data ACK from Device", False)

            Case SDRxMessages.eRxMessageID.GaugeConfigurationDataACK
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Gauge Configuration Data ACK from Device", False)

            Case SDRxMessages.eRxMessageID.LoggedDataACK
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Logged Configuration Data ACK from Device", False)

            ' PeriodicData and ClearLogACK are recognised but deliberately produce no action or
            ' debug output.
            Case SDRxMessages.eRxMessageID.PeriodicData

            Case SDRxMessages.eRxMessageID.ClearLogACK

            Case SDRxMessages.eRxMessageID.LoggedDataUploadComplete
                Me.Invoke(New m_MessageReceivedDelegate(AddressOf PiHandleLogDownloadComplete))
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Logged Data Download Complete", False)

            Case SDRxMessages.eRxMessageID.EnterBootloaderACK
                Me.Invoke(New m_MessageReceivedDelegate(AddressOf PiStartBootloader))
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), "Device ACKs bootloader entry", False)

            ' Any other ID is reported through PiWriteDebug, which shows nothing because the flag
            ' is False.
            Case Else
                Me.Invoke(New m_WriteDebugDelegate(AddressOf PiWriteDebug), " Unknown Message Rx'd ID = " & eMessage.ToString, False)

        End Select
    End Sub

    ''' <summary>
    ''' Reacts only to a change in connection state, not to every status event. For example, two
    ''' events that both report connected run PiHandleDeviceConnect once.
    ''' </summary>
    Private Sub PiHandleStatusChange() Handles m_CommsManager.StatusChanged
        If m_LastConnectionState <> m_CommsManager.ActiveDevice.IsConnected Then
            If m_CommsManager.ActiveDevice.IsConnected Then
                ' Just connected to a device
                Me.Invoke(New m_StatusChangedDelegate(AddressOf PiHandleDeviceConnect))
            Else
                ' Just disconnected from a device
                Me.Invoke(New m_StatusChangedDelegate(AddressOf PiHandleDeviceDisconnect))
            End If
        End If

        ' Updated on every event, including the first, so the next comparison is always against
        ' the most recent state.
        m_LastConnectionState = m_CommsManager.ActiveDevice.IsConnected
    End Sub


    ''' <summary>
    ''' Only surfaces a message when EnableMsgbox is True; every call in this file passes False, so
    ''' these messages are not displayed.
    ''' </summary>
    Private Sub PiWriteDebug(ByVal strInfo As String, Optional ByVal EnableMsgbox As Boolean = False)

        If EnableMsgbox = True Then
            MsgBox(strInfo)
        End If
    End Sub

    ''' <summary>
    ''' Loads the received gauge configuration into the controls. Each slider assignment raises its
    ''' ValueChanged handler, which repaints the preview and re-selects a matching preset.
    ''' </summary>
    Private Sub PiGetGaugeConfiguration()
        sliderRed.Value = m_SafetyDevice.GaugeConfigurationData.ColorMixType(0)
        sliderGreen.Value = m_SafetyDevice.GaugeConfigurationData.ColorMixType(1)
        sliderBlue.Value = m_SafetyDevice.GaugeConfigurationData.ColorMixType(2)
        sliderNeedle.Value = m_SafetyDevice.GaugeConfigurationData.ColorMixType(3)

        PiSetGaugeColor()

        ' 500 maps to the "500" option, and m_TYPICALMAXDISPLAYEDFLOW maps to the option labelled
        ' "1000". Any other value leaves the radio group unchanged, but it is still passed to
        ' PiSetupGauges.
        If m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = 500 Then 'max flow 
            radioMaxFlow.EditValue = "500"
        ElseIf m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = m_TYPICALMAXDISPLAYEDFLOW Then
            radioMaxFlow.EditValue = "1000"
        End If
        PiSetupGauges(m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow)

        If m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 0 Then ' dimmer 12V
            radioDimmer.EditValue = "12V"
        ElseIf m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 1 Then 'dimmer GND
            radioDimmer.EditValue = "GND"
        End If

        ' Faceplate colour is a local user setting, not part of the device data, so it is restored
        ' from My.Settings.
        If My.Settings.FacePlateColor = "WHITE" Then
            radioFaceplateColor.EditValue = "WHITE"
        ElseIf My.Settings.FacePlateColor = "BLACK" Then
            radioFaceplateColor.EditValue = "BLACK"
        End If

        ' 0 means slow and 1 means fast; any other value only raises a message and leaves the
        ' previous selection.
        If m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 0 Then 'slow 
            radioFlashSpeed.EditValue = "Slow"
        ElseIf m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 1 Then 'Fast
            radioFlashSpeed.EditValue = "Fast"
        Else
            MsgBox("Invalid Calibration Value")
        End If

        ' The codes 0–3 must stay in step with the reverse mapping in PiSetGaugeConfiguration and
        ' radioFlashType_SelectedIndexChanged.
        Select Case m_SafetyDevice.GaugeConfigurationData.AlarmFlashType
            Case 0
                radioFlashType.EditValue = "Nothing"
            Case 1
                radioFlashType.EditValue = "Backlighting"
            Case 2
                radioFlashType.EditValue = "Needle"
            Case 3
                radioFlashType.EditValue = "Both"
            Case Else
                MsgBox("Invalid Calibration Value")
        End Select
    End Sub

    ''' <summary>
    ''' Reverse of PiGetGaugeConfiguration: copies the current control values into
    ''' GaugeConfigurationData, but only once the device has sent its gauge configuration.
    ''' </summary>
    Private Sub PiSetGaugeConfiguration()
        If Not m_SafetyDevice Is Nothing And m_GaugeDataInitialized = True Then
            m_SafetyDevice.GaugeConfigurationData.ColorMixType(0) = sliderRed.Value
            m_SafetyDevice.GaugeConfigurationData.ColorMixType(1) = sliderGreen.Value
            m_SafetyDevice.GaugeConfigurationData.ColorMixType(2) = sliderBlue.Value
            m_SafetyDevice.GaugeConfigurationData.ColorMixType(3) = sliderNeedle.Value

            If radioDimmer.EditValue = "12V" Then 'dimmer
                m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 0
            ElseIf radioDimmer.EditValue = "GND" Then 'dimmer GND
                m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 1
            End If

            ' "1000" stores m_TYPICALMAXDISPLAYEDFLOW rather than the literal, matching the read
            ' side's mapping.
            If radioMaxFlow.EditValue = "500" Then 'max flow 
                m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = 500
            ElseIf radioMaxFlow.EditValue = "1000" Then
                m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = m_TYPICALMAXDISPLAYEDFLOW
            End If

            If radioFlashSpeed.EditValue = "Slow" Then 'Slow
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 0
            ElseIf radioFlashSpeed.EditValue = "Fast" Then 'Fast
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 1
            Else
                MsgBox("Invalid Calibration Value")
            End If
            Select Case radioFlashType.EditValue
                Case "Nothing"
                    m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 0
                Case "Backlighting"
                    m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 1
                Case "Needle"
                    m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 2
                Case "Both"
                    m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 3
                Case Else
                    MsgBox("Invalid Calibration Value")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each slider handler updates its caption and repaints the preview. This also rechecks
    ''' presets, so moving a slider off a preset's values clears the preset selection.
    ''' </summary>
    Private Sub sliderRed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sliderRed.ValueChanged
        sliderRed.Text = "Red: " & sliderRed.Value.ToString
        PiSetGaugeColor()
    End Sub

    Private Sub sliderGreen_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sliderGreen.ValueChanged
        sliderGreen.Text = "Green: " & sliderGreen.Value.ToString
        PiSetGaugeColor()
    End Sub

    Private Sub sliderBlue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sliderBlue.ValueChanged
        sliderBlue.Text = "Blue: " & sliderBlue.Value.ToString
        PiSetGaugeColor()
    End Sub

    Private Sub sliderNeedle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sliderNeedle.ValueChanged
        sliderNeedle.Text = "Needle Intensity: " & sliderNeedle.Value.ToString
        PiSetGaugeColor()
    End Sub

    ''' <summary>
    ''' Applies a preset colour by setting all four sliders. Setting the first slider usually breaks
    ''' the match, so PiCheckPresetColors sets SelectedIndex to -1 and this handler runs again with
    ''' -1. The &gt;= 0 test skips that call, and the last slider restores the preset's index.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioGroup1.SelectedIndexChanged
        With RadioGroup1.Properties
            If RadioGroup1.SelectedIndex >= 0 Then
                ' The item values must match these strings exactly; an unmatched value changes
                ' nothing.
                Select Case CStr(.Items(RadioGroup1.SelectedIndex).Value)
                    Case "RED"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_RED)
                    Case "CIVICWHITE"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_CIVICWHITE)
                    Case "DODGEWHITE"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_DODGEWHITE)
                    Case "GMTEAL"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_GMTEAL)
                    Case "FORDGREEN"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_FORDGREEN)
                    Case "BLUE"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_BLUE)
                    Case "ORANGE"
                        PiSetSlidersFromRawArray(CSafetyDevice.RGB_ORANGE)
                End Select
            End If
        End With


    End Sub

    ''' <summary>
    ''' Expects at least four entries in red, green, blue and needle order. Byte values keep each
    ''' slider within 0–255.
    ''' </summary>
    Private Sub PiSetSlidersFromRawArray(ByVal Colors() As Byte)
        sliderRed.Value = Colors(0)
        sliderGreen.Value = Colors(1)
        sliderBlue.Value = Colors(2)
        sliderNeedle.Value = Colors(3)
    End Sub
#Region "backlight color control"

    ''' <summary>
    ''' Both preview gauges get the same background from the three colour sliders; the needle slider
    ''' is not part of the colour.
    ''' </summary>
    Private Sub PiSetGaugeColor()
        ' Color.FromArgb throws if any component is outside 0–255, so the slider ranges must stay
        ' within that range.
        gaugeWhite.BackColor = Color.FromArgb(sliderRed.Value, sliderGreen.Value, sliderBlue.Value)
        gaugeBlack.BackColor = Color.FromArgb(sliderRed.Value, sliderGreen.Value, sliderBlue.Value)
        PiCheckPresetColors()
    End Sub

    ''' <summary>
    ''' Selects the preset whose four bytes equal the sliders, testing presets in a fixed order so
    ''' the first match wins. The indexes 0–6 must follow the item order of RadioGroup1, or the
    ''' wrong preset is highlighted.
    ''' </summary>
    Private Sub PiCheckPresetColors()
        If PiCheckSlidersForPresetColor(CSafetyDevice.RGB_RED) Then
            Me.RadioGroup1.SelectedIndex = 0
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_CIVICWHITE) Then
            Me.RadioGroup1.SelectedIndex = 1
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_DODGEWHITE) Then
            Me.RadioGroup1.SelectedIndex = 2
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_GMTEAL) Then
            Me.RadioGroup1.SelectedIndex = 3
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_FORDGREEN) Then
            Me.RadioGroup1.SelectedIndex = 4
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_BLUE) Then
            Me.RadioGroup1.SelectedIndex = 5
        ElseIf PiCheckSlidersForPresetColor(CSafetyDevice.RGB_ORANGE) Then
            Me.RadioGroup1.SelectedIndex = 6
        Else
            ' -1 clears the selection when the sliders form a custom colour.
            Me.RadioGroup1.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' All four values must match, including needle intensity, so a preset colour with a different
    ''' needle level counts as custom.
    ''' </summary>
    Private Function PiCheckSlidersForPresetColor(ByVal Clr() As Byte) As Boolean
        Return sliderRed.Value = Clr(0) And sliderGreen.Value = Clr(1) And sliderBlue.Value = Clr(2) And sliderNeedle.Value = Clr(3)
    End Function

#End Region

    Private Enum eCurrentDragPointSeries
        None
        Upper
        Lower
    End Enum

    ''' <summary>
    ''' Evaluates c5·x⁵ + … + c1·x + c0 term by term. For example, c1 = 2, c0 = 1 and x = 3 give 7,
    ''' and x = 0 returns c0 because 0 ^ 0 is 1.
    ''' </summary>
    Private Function PiEvalutePolynomial(ByVal c5 As Double, ByVal c4 As Double, ByVal c3 As Double, ByVal c2 As Double, ByVal c1 As Double, ByVal c0 As Double, ByVal x As Double) As Double
        Return (x ^ 5) * c5 + (x ^ 4) * c4 + (x ^ 3) * c3 + (x ^ 2) * c2 + (x ^ 1) * c1 + (x ^ 0) * c0
    End Function


    ''' <summary>
    ''' Reads the chosen item's value as an integer; it needs a selected index of 0 or more, or the
    ''' Items lookup fails.
    ''' </summary>
    Private Sub radioMaxFlow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioMaxFlow.SelectedIndexChanged
        Dim MaxFlow As Integer

        With radioMaxFlow.Properties
            MaxFlow = CInt(.Items(radioMaxFlow.SelectedIndex).Value)
        End With
        ' Only 500 or m_TYPICALMAXDISPLAYEDFLOW is written to the device data, but the gauges are
        ' rebuilt with whatever value was selected.
        Select Case MaxFlow
            Case 500
                m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = MaxFlow
            Case m_TYPICALMAXDISPLAYEDFLOW
                m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow = MaxFlow

        End Select

        PiSetupGauges(MaxFlow)
    End Sub

    ''' <summary>
    ''' Saves the faceplate choice to user settings at once, then rebuilds the gauges with the
    ''' current max flow so the new face appears.
    ''' </summary>
    Private Sub radioFaceplateColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioFaceplateColor.SelectedIndexChanged
        Dim FacePlateColor As Object

        With radioFaceplateColor.Properties
            FacePlateColor = (.Items(radioFaceplateColor.SelectedIndex).Value)
        End With
        Select Case FacePlateColor
            Case "WHITE"
                My.Settings.FacePlateColor = "WHITE"
            Case "BLACK"
                My.Settings.FacePlateColor = "BLACK"

        End Select

        My.Settings.Save()
        PiSetupGauges(m_SafetyDevice.GaugeConfigurationData.GaugeMaxFlow)

    End Sub

    ''' <summary>
    ''' Same mapping as the dimmer branch in PiSetGaugeConfiguration: "12V" is 0 and "GND" is 1.
    ''' </summary>
    Private Sub radioDimmer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Dimmer As Object

        With radioDimmer.Properties
            Dimmer = (.Items(radioDimmer.SelectedIndex).Value)
        End With

        Select Case Dimmer
            Case "12V" 'dimmer +12V
                m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 0
            Case "GND" 'dimmer GND
                m_SafetyDevice.GaugeConfigurationData.DimmerInvert = 1
        End Select


    End Sub

    ''' <summary>
    ''' Writes the flash speed code as soon as the selection changes; unknown values leave the
    ''' stored code untouched.
    ''' </summary>
    Private Sub radioFlashSpeed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioFlashSpeed.SelectedIndexChanged
        Dim FlashSpeed As Object

        With radioFlashSpeed.Properties
            FlashSpeed = (.Items(radioFlashSpeed.SelectedIndex).Value)
        End With

        Select Case FlashSpeed
            Case "Slow" 'Slow
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 0
            Case "Fast" ' Fast
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashSpeed = 1
        End Select


    End Sub


    ''' <summary>
    ''' Writes the flash type code 0–3 as soon as the selection changes; unknown values leave the
    ''' stored code untouched.
    ''' </summary>
    Private Sub radioFlashType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioFlashType.SelectedIndexChanged
        Dim FlashType As Object

        With radioFlashType.Properties
            FlashType = (.Items(radioFlashType.SelectedIndex).Value)
        End With

        Select Case FlashType
            Case "Nothing" 'Nothing
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 0
            Case "Backlighting" 'Backlighting
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 1
            Case "Needle" ' Needle
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 2
            Case "Both" 'Both
                m_SafetyDevice.GaugeConfigurationData.AlarmFlashType = 3
        End Select

    End Sub

    ''' <summary>
    ''' Left places the text 5 pixels from the bar's left edge; Centered centres it horizontally.
    ''' Both are centred vertically.
    ''' </summary>
    Public Enum ProgressBarTextLocation
        Left
        Centered
    End Enum

    ''' <summary>
    ''' Draws text on top of a progress bar. Text drawn this way is not retained by the control, so
    ''' a later repaint erases it and the method must be called again after each update.
    ''' </summary>
    Private Sub SetProgressBarText(ByVal Target As ProgressBar, ByVal Text As String, ByVal Location As ProgressBarTextLocation, ByVal TextColor As Color, ByVal TextFont As Font)
        ' The refresh repaints the bar first, so earlier text is cleared before the new text is
        ' drawn.
        Target.Refresh()

        If Target Is Nothing Then
            Throw New ArgumentException("Null Target")
        End If

        If String.IsNullOrEmpty(Text) Then
            ' With no text given, it draws the percentage complete. For example, Minimum 0,
            ' Maximum 200 and Value 50 give 25%. If Maximum equals Minimum, the division yields
            ' NaN and CInt throws.
            Text = CInt((Target.Value - Target.Minimum) / CDbl((Target.Maximum - Target.Minimum)) * 100).ToString & "%"
        End If

        ' Both the graphics object and the brush are disposed when drawing ends.
        Using G As Graphics = Target.CreateGraphics, TextBrush As New SolidBrush(TextColor)
            G.DrawString(Text, TextFont, _
                TextBrush, _
                New PointF(IIf(Location = ProgressBarTextLocation.Left, 5, Target.Width / 2 - G.MeasureString(Text, TextFont).Width / 2) _
                    , CSng(Target.Height / 2 - G.MeasureString(Text, TextFont).Height / 2)))
        End Using

    End Sub

    ''' <summary>
    ''' Orders PointPair objects by their IDC value for sorting routines that take an IComparer.
    ''' </summary>
    Public Class PointCompareIDC
        Implements IComparer

#Region "IComparer Members"

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim PointX As CSafetyDevice.PointPair = CType(x, CSafetyDevice.PointPair)
            Dim PointY As CSafetyDevice.PointPair = CType(y, CSafetyDevice.PointPair)

            ' Delegates to CaseInsensitiveComparer, which ignores case when both values are
            ' strings and otherwise uses the values' own IComparable comparison. Both arguments
            ' must be PointPair, or the CType casts throw.
            Return New CaseInsensitiveComparer().Compare(PointX.IDC, PointY.IDC)

        End Function

#End Region

    End Class

End Class
