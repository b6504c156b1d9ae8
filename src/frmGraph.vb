' A Windows form that declares its designer-managed controls next to its private working state.
' The controls are DataGridView text columns, ST1–ST4 label sets for the current values and for
' the _KJ values, the grpKijunData group box, and previous/next buttons beside lblRenzokuDate. The
' constructor builds the controls, and Dispose releases the components container before handing
' off to the base form. The private fields hold helper objects that are created with the form,
' paired Kihon/Hikaku selection and CSV data, graph placement offsets, panel info, and a per-day
' CSV array with its day counters.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers such as objHardCopy and clsDef run before InitializeComponent, so the
    ''' helper objects already exist while the controls are being built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components throws, so the
        ' base form's own handles are always released.
        Try
            ' Managed components are released only on an explicit Dispose call, not on the
            ' finalizer path where disposing is False, and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Text columns for a DataGridView. The WithEvents keyword lets Handles clauses attach event
    ''' handlers to them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 種別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Labels are grouped per ST1–ST4 by suffix: Vpm, Ipm and Pm for the current values, then the
    ''' same names with _KJ.
    ''' </summary>
    Friend WithEvents lblST4Ipm As System.Windows.Forms.Label
    Friend WithEvents lblST3Ipm As System.Windows.Forms.Label
    Friend WithEvents lblST2Ipm As System.Windows.Forms.Label
    Friend WithEvents lblST1Ipm As System.Windows.Forms.Label
    Friend WithEvents lblST4Pm As System.Windows.Forms.Label
    Friend WithEvents lblST3Pm As System.Windows.Forms.Label
    Friend WithEvents lblST2Pm As System.Windows.Forms.Label
    Friend WithEvents lblST1Pm As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblST4Vpm As System.Windows.Forms.Label
    Friend WithEvents lblST3Vpm As System.Windows.Forms.Label
    Friend WithEvents lblST2Vpm As System.Windows.Forms.Label
    Friend WithEvents lblST1Vpm As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' A group box for the _KJ label set; whether those labels are placed inside it is set where
    ''' the controls are built.
    ''' </summary>
    Friend WithEvents grpKijunData As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The _KJ labels also include Voc, Isc and FF for each of ST1–ST4, which the non-_KJ set does
    ''' not have.
    ''' </summary>
    Friend WithEvents lblST4Vpm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3Vpm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2Vpm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1Vpm_KJ As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblST4Ipm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3Ipm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2Ipm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1Ipm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST4Pm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3Pm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2Pm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1Pm_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST4Voc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3Voc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2Voc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1Voc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST4Isc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3Isc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2Isc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1Isc_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST4FF_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST3FF_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST2FF_KJ As System.Windows.Forms.Label
    Friend WithEvents lblST1FF_KJ As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' The previous and next buttons for the lblRenzokuDate display.
    ''' </summary>
    Friend WithEvents btnRenzokuBefore As System.Windows.Forms.Button
    Friend WithEvents btnRenzokuNext As System.Windows.Forms.Button
    Friend WithEvents lblRenzokuDate As System.Windows.Forms.Label

    ''' <summary>
    ''' These helper instances are created once per form and live as long as the form does.
    ''' </summary>
    Private objHardCopy As New NonHCopyNet.HardCopyClass
    Private clsDef As New StringTracePC.clsDefine
    Private clsFIO As New StringTracePC.clsFileIO
    Private clsDlg As New StringTracePC.clsDialog
    Private clsGra As New StringTracePC.clsGraph
    ''' <summary>
    ''' The selection and CSV data come in Kihon/Hikaku pairs, one set for each side.
    ''' </summary>
    Private tSelectKihon As StringTracePC.clsDefine.SENTAKU
    Private tSelectHikaku As StringTracePC.clsDefine.SENTAKU
    Private csvKihon As StringTracePC.clsDefine.CsvData
    Private csvHikaku As StringTracePC.clsDefine.CsvData
    ''' <summary>
    ''' The graph position starts at these fixed values, top 460 and left 390, unless code changes
    ''' them.
    ''' </summary>
    Private GraphControlTop As Integer = 460
    Private GraphControlLeft As Integer = 390
    Private GraPara_VA As StringTracePC.clsDefine.GRAPARA_VA
    Private GraPara_P1 As StringTracePC.clsDefine.GRAPARA_P1
    Private PanelInf As StringTracePC.clsDefine.PANEL
    ''' <summary>
    ''' Both day counters start at zero, so a form with no loaded days has a maximum and current day
    ''' of 0.
    ''' </summary>
    Private pMAXDAY As Integer = 0
    Private pCURDAY As Integer = 0
    ''' <summary>
    ''' The array has no size here and stays Nothing until it is allocated, so indexing it before
    ''' then throws.
    ''' </summary>
    Private pcsvKihonDay() As StringTracePC.clsDefine.CsvData
End Class
