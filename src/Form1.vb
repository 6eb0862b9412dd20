<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, methods in this partial class can handle
    ''' their events with Handles clauses, and assigning a different control to one of these fields
    ''' moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Label95 As Label
    Friend WithEvents Label96 As Label
    ''' <summary>
    ''' A TextBox's Text property is always a String, so any time or count shown in these boxes has
    ''' to be converted to or from a number by the code that uses it.
    ''' </summary>
    Friend WithEvents txtOCCTime As TextBox
    Friend WithEvents Label97 As Label
    Friend WithEvents txtOCDTime As TextBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label98 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents lblOV4V As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents lblOTPCBA100c As Label
    Friend WithEvents lblOT65c As Label
    Friend WithEvents lblUV2v3 As Label
    Friend WithEvents lblOV4v5 As Label
    Friend WithEvents lblOTPCBA80c As Label
    Friend WithEvents lblOT60c As Label
    Friend WithEvents lblUV2v5 As Label
    Friend WithEvents lblBattFailure As Label
    Friend WithEvents lblUV2v3CC As Label
    Friend WithEvents lblNMIError As Label
    Friend WithEvents Label99 As Label
    Friend WithEvents Label100 As Label
    Friend WithEvents Label104 As Label
    Friend WithEvents txtInterModBalCnt As TextBox
    Friend WithEvents Label103 As Label
    Friend WithEvents txtIntraModBalCnt As TextBox
    Friend WithEvents Label102 As Label
    Friend WithEvents txtErrors As TextBox
    Friend WithEvents txtChargeCutoff As TextBox
    Friend WithEvents txtDischargeCutoff As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents bttnScan As Button
    Friend WithEvents BatterySysGrid As DataGridView
    Friend WithEvents txtNumMod As TextBox
    Friend WithEvents Label105 As Label
    Friend WithEvents btnExitCal As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label11 As Label
    Friend WithEvents lblBalancing As Label
    Friend WithEvents txtCellMax As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtVcellMaxLimit As TextBox
    Friend WithEvents txtNumCalMode As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents TextMemFaultCnt As TextBox
    Friend WithEvents Label107 As Label
    Friend WithEvents TextOSCFaultCnt As TextBox
    Friend WithEvents Label108 As Label
    Friend WithEvents TextResetCnt As TextBox

    ''' <summary>
    ''' These three start at 0, so an unset difference, minimum or maximum reads the same as a
    ''' real zero.
    ''' </summary>
    Private intCellVoltDiff As Integer
    Private intCellVoltMin As Integer
    Private intCellVoltMax As Integer


    ''' <summary>
    ''' These String fields hold Nothing until they are first assigned, so any code that reads them
    ''' earlier must allow for Nothing.
    ''' </summary>
    Private strModuleV As String
    Private strVoltDiffStatus As String
    Private strVoltMinStatus As String
    Private strPCBATemp As String

    'Com settings 
    'Battery comunnication settings

    Private strVoltNO As String
    Private strTempNO As String
    Private strCurrentID As String
    Private strCurrentCOM As String

    ''' <summary>
    ''' Like the cell-voltage fields above, these Integer fields start at 0, so comparing a reading
    ''' against them before they are set compares it with 0.
    ''' </summary>
    Private intStandardVD As Integer
    Private intStandardCellMin As Integer
    Private intStandardCellMax As Integer

    ''' <summary>
    ''' This field holds Nothing until it is assigned, as do the other String fields.
    ''' </summary>
    Private m_model As String
    Private strLastCom As String
    ''' <summary>
    ''' As an Integer, this value loses any leading zeros of a serial number. It also cannot hold a
    ''' number above 2,147,483,647.
    ''' </summary>
    Private intBatterySN As Integer

    ''' <summary>
    ''' This field also starts as Nothing, so code that reads it before any assignment must allow
    ''' for that.
    ''' </summary>
    Private strPCBATempVerify As String


End Class
