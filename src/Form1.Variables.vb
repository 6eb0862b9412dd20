' Holds the state shared by the rest of Form1: nine-slot cell voltage and temperature text
' buffers, an RS232 instance, a Communication instance, a Settings instance, file names and status
' flags with fixed starting values. The constructor builds the designer controls, and Dispose
' releases the component list before the base form cleans up.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "定义内部各变量"
    ''' <summary>
    ''' VB array bounds are inclusive, so each array holds nine strings, indices 0 to 8.
    ''' </summary>
    Dim strCellVolt(8) As String
    Dim strCellTemp(8) As String
    Dim paramcom As New RS232
    Dim paramBattery As New Communication
    Dim boolCurrentStatus As Boolean = False         '判断继电器状态是否开启
    Dim strErrorMessage As String = ""              '错误信息
    Dim strfilename As String = ""                  '导出文件文件名
	Dim strContinuousfilename As String = ""        '连续测量文件名
    Dim intID As Integer = 0                        'ID号
    Dim boolNextIdFlag As Boolean = True            '扫描ID标志，true为扫描下一个ID True
    Dim boolProductionConfigurationFlag As Boolean = True   '是否已完成生产配置 true为已完成 False为未完成
    Private m_settings As New Settings
    Dim strRecorddatapath As String = ""            '蓄电池录入数据保存文件路径
    Dim strRecordfilename As String = ""            '蓄电池录入数据保存文件文件名
    Dim boolOnceIsFirstRecord As Boolean = False    '是否单次测量界面下首次保存文件
    Dim boolContinuousIsFirstRecord As Boolean = False  '是否连续测量界面下首次保存文件
    Dim boolIsCellDiffOver As Boolean = False       '测量的单体压差是否超限
    Dim boolCommunicateFlag As Boolean = True        '是否正在通讯
    Dim boolFirstBalanceFlag As Boolean = False     '是否为首次均衡
    Dim boolCalTab As Boolean = True                '是否为标定界面默认true

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is still disposed if releasing the components throws.
        Try
            ' When disposing is False, the components are left undisposed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

End Class
