' The DesignerGenerated attribute marks this partial class as one the Windows Forms designer
' maintains.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any method whose Handles clause names it is attached
    ''' automatically. Assigning a different control to the field moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents tbFwG2 As TextBox
    Friend WithEvents tbHw As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnGet As Button
    Friend WithEvents tbSignal As TextBox
    Friend WithEvents tbImei As TextBox
    Friend WithEvents tbLat As TextBox
    Friend WithEvents tbNumSat As TextBox
    Friend WithEvents tbLon As TextBox
    Friend WithEvents tbTof As TextBox
    Friend WithEvents tbPinStatus As TextBox
    Friend WithEvents tbVusb As TextBox
    Friend WithEvents tbVbat As TextBox
    Friend WithEvents tbTemp As TextBox
    Friend WithEvents tbAlarm As TextBox
    Friend WithEvents tbIgn As TextBox
    Friend WithEvents tbAlarmOff As TextBox
    Friend WithEvents tbOutput As TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Timer1 As Timer
    Friend WithEvents tbFwBoot As TextBox
    Friend WithEvents tbDate As TextBox
    Friend WithEvents tbSpeed As TextBox
    Friend WithEvents tbNetwork As TextBox
    Friend WithEvents myRxBuffer As RichTextBox
    Friend WithEvents btnMap As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents tbUnitPin As TextBox
    Friend WithEvents tbUnitId As TextBox
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents cbSpeed As CheckBox
    Friend WithEvents cbTemp As CheckBox
    Friend WithEvents cbInput As CheckBox
    Friend WithEvents tbSpeedLim As TextBox
    Friend WithEvents btnReset As Button
    Friend WithEvents tbHeading As TextBox
    Friend WithEvents btnSave As Button
    Friend WithEvents tbAlarmNbOne As TextBox
    Friend WithEvents cbPos As CheckBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents WebBrowserMap As WebBrowser
    Friend WithEvents PictureBoxArrow As PictureBox
    Friend WithEvents PictureBoxArrowHidden As PictureBox
    Friend WithEvents ButtonAuto As Button
    Friend WithEvents Timer2 As Timer
    Friend WithEvents tbSimPin As TextBox
    Friend WithEvents tbInvisibleLed As TextBox
    Friend WithEvents tbInvisiblePowerSave As TextBox
    Friend WithEvents ButtonTestSms As Button
    Friend WithEvents btOutOn As Button
    Friend WithEvents btOutOff As Button
    Friend WithEvents tbMinTemp As TextBox
    Friend WithEvents tbMaxTemp As TextBox
    Friend WithEvents tbBatLim As TextBox
    Friend WithEvents tbVbatCorr As TextBox
    Friend WithEvents tbVusbCorr As TextBox
    Friend WithEvents tbInvisiblePos As TextBox
    Friend WithEvents tbInvisibleSpeed As TextBox
    Friend WithEvents tbInvisibleTemp As TextBox
    Friend WithEvents tbInvisibleInput As TextBox
    Friend WithEvents tbInvisibleBat As TextBox
    Friend WithEvents cbBat As CheckBox
    Friend WithEvents btnRefreshPortList As Button
    Friend WithEvents tbInvisibleTrig As TextBox
    Friend WithEvents btnFileSave As Button
    Friend WithEvents btnFileOpen As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents pbProcessing As PictureBox

    ''' <summary>
    ''' Field initializers run before the constructor body, so comm and avr already exist when
    ''' InitializeComponent executes and when any event handler fires. comm is Public, so other code
    ''' holding this form reaches the same instance.
    ''' </summary>
    Public comm As CommManager = New CommManager
    Dim avr As AVRflash = New AVRflash
    ''' <summary>
    ''' transType starts as String.Empty rather than Nothing, so string methods called on it don't
    ''' throw before it is first assigned.
    ''' </summary>
    Public transType As String = String.Empty
    ''' <summary>
    ''' Until code assigns them, timerVar defaults to 0, foundToken to False and foundUnitOnPort to
    ''' Nothing.
    ''' </summary>
    Public timerVar As Integer
    Dim foundToken As Boolean
    Dim foundUnitOnPort As String

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so code
    ''' that touches the controls belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws, so
        ' the form's own resources are still released.
        Try
            ' When disposing is False, the call comes from finalization, where other managed
            ' objects must not be touched. components is also checked because it can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
