Imports System.IO
Imports Microsoft.Win32
Imports GALRILORLogo
Imports System.Drawing.Drawing2D
Imports GALRILOR.Emerald4
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl
    Implements IUCDevice

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no non-visual components, hence the check.
        ' It is only disposed on an explicit Dispose, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in both cases so the base UserControl always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tmrConfigurationSave As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpDevice As System.Windows.Forms.GroupBox
    Friend WithEvents prgLogger As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdEraseLog As System.Windows.Forms.Button
    Friend WithEvents cmdDownloadLog As System.Windows.Forms.Button
    Friend WithEvents grpGraph As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRecalculate As System.Windows.Forms.Button
    Friend WithEvents cmdClearPoints As System.Windows.Forms.Button
    Friend WithEvents cmdAutoScale As System.Windows.Forms.Button
    Friend WithEvents grpAlarmStatus As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlarmIDC As System.Windows.Forms.Label
    Friend WithEvents lblAlarmFlow As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblAlarmSource As System.Windows.Forms.Label
    Friend WithEvents lblSystemStatus As System.Windows.Forms.Label
    Friend WithEvents picSystemStatus As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tableAlarm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdResetGraph As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblCurrentAuxState As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdBL As System.Windows.Forms.Button
    Friend WithEvents lblPointCount As System.Windows.Forms.Label
    Friend WithEvents cmdTestAlarm As System.Windows.Forms.Button
    Friend WithEvents lblLogger As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held between Minimum and Maximum. Setting it outside that
    ''' range in code throws, for this control and nudGuardTime alike.
    ''' </summary>
    Friend WithEvents nudAlarmResetTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDisableReset As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudGuardTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label

#Region "ALIASES"
    ''' <summary>
    ''' Win32 HideCaret only hides a caret owned by the given window and returns zero on failure.
    ''' Hides are cumulative, so the caret reappears only after ShowCaret is called as many times.
    ''' </summary>
    Private Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer

#End Region

#Region "CONSTANTS"
    Private Const m_TYPICALMAXDISPLAYEDFLOW As Integer = 1000        'MAX FLOW SHOWN IN GRAPH
    Private Const m_MAXDISPLAYEDFLOW As Integer = 2000        'MAX FLOW SHOWN IN GRAPH
    ''' <summary>
    ''' Leaves 500 points of headroom (9000 - 8500), so raising this toward 9000 uses up that
    ''' margin.
    ''' </summary>
    Private Const m_MAXCHARTPOINTS As Integer = 8500               'THEORETICALLY 9000 SUPPORTED - MAX RAM DRAWN BY FIRMWARE
    Private Const m_MAXCLICKDISTANCE As Integer = 250
#End Region

#Region "CONNECTION STATE"
    'MODULAR - IF A PART IS ENABLED THEN CONFIGURATION CAN BE READ AND WRITTEN TO THE UNIT
    'NEEDS TO BE SEPERATE THOUGH - AS IN IT COULD BE THE CASE THAT SAFETY CONFIG IS FINE....
    'BUT GAUGE CONFIG MESSED UP BECAUSE THE CALIBRATION DATA HASNT LOADED INTO FILE FROM FLASH FOR EXAMPLE

#End Region

#Region "REGION - VARIABLES"

    ''' <summary>
    ''' Reassigning a WithEvents field moves its Handles-clause handlers from the old object to the
    ''' new one. Setting it to Nothing stops that object's events reaching this control.
    ''' </summary>
    Private WithEvents m_CommsManager As CCommsManager
    Private WithEvents m_SafetyDevice As CSafetyDevice
    Private WithEvents m_Parent As frmConfigurationTool 'USED TO GRAB THE _ECUTYPE VARIABLE
    Private m_strDragPointText As String
    Private m_PointIndex As Integer
    Private m_DragPointXValue As Integer
    Private m_DragPointYValue As Integer
    ''' <summary>
    ''' Keeps the event args object itself. Its X, Y and Button cannot change after creation, so it
    ''' keeps the point where the drag started.
    ''' </summary>
    Private m_eInitialDragLocation As MouseEventArgs

#End Region

End Class
