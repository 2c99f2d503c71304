' Declares the designer-side part of the main form: the control fields, the state fields the
' form's logic shares, disposal and the constructor. The form pairs two parallel sets of controls
' and counters, one prefixed Y or Yahoo and one prefixed R or Rakuten. Each set has a toolbar with
' Top, Before, Next and Last buttons plus data-maximum and page labels. Constructing the form runs
' the inline field initializers first and then calls InitializeComponent, so the helper objects
' exist before any control is built.
Imports System.Web
Imports System.Data.OleDb
Imports System.IO
Imports AxSCEXECLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base Form's own cleanup still happens.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. components is Nothing if no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in this partial class attach to these controls'
    ''' events, and re-attaches them whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents tsRMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents lblRDataMax As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblRPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnRNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgYahooList As System.Windows.Forms.DataGridView
    Friend WithEvents tsYMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnYTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblYDataMax As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnYBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblYPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnYNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnYLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents 表示VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuYahooTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRakutenTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblYCtgyCnt As System.Windows.Forms.Label
    Friend WithEvents lblRCtgyCnt As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pbUpdate As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

    Public KensaClass As New Kensakun
    ''' <summary>
    ''' BeforeColor and initok are declared without As, so both are typed Object, and initok holds a
    ''' boxed Boolean False.
    ''' </summary>
    Private BeforeColor
    Private initok = False
    Private exeSearch As Boolean
    Private LogFlag As Boolean
    Public ApplExit As Boolean
    Public DataNo As Integer
    Private Mode As Integer
    Private MailView As Boolean
    Private User_id As Integer
	Private CN as OleDbConnection

	Private YahooTbl As Boolean
    Private RakutenTbl As Boolean
    ''' <summary>
    ''' TableName starts as the Yahoo table name, so any read before another assignment targets
    ''' TYahooList.
    ''' </summary>
    Private TableName As String = "TYahooList"

    ''' <summary>
    ''' The upper bound is YahooFCnt - 1, and VB requires the initializer to supply exactly that
    ''' many elements. With 19 values listed, YahooFCnt must equal 19, and changing either side
    ''' alone fails to compile.
    ''' </summary>
    Private YahooFSize() As Integer = New Integer(YahooFCnt - 1) {50, 50, 50, 50, 50, 20, 80, 20, 80, 50, 50, 50, 50, 50, 50, 50, 50, 50, 50}
	
    
    ''' <summary>
    ''' An upper bound of 11 - 1 = 10 gives 11 slots, matching the 11 listed values, so adding a
    ''' width also means raising the 11.
    ''' </summary>
    Private RakutenFSize() As Integer = New Integer(11 - 1) {50, 50, 50, 50, 20, 80, 50, 50, 50, 50, 50}

    Private CategoryList() As String
    Private TotalDataCnt() As Integer

	Private CtgyCnt As Integer
	Private MDBRead As OleDbDataReader
	Private MDBAdap As OleDbDataAdapter
	Private YahooDSet As DataSet
	Private YahooDTbl As DataTable

	Private RakutenDSet As DataSet
	Private RakutenDTbl As DataTable

	''' <summary>
	''' The Y and R counters are separate fields, so updating one side's maximum, page count or
	''' position leaves the other side's values untouched.
	''' </summary>
	Private YDataMax As Integer
	Private RDataMax As Integer
	Private YPageMax As Integer
	Private RPageMax As Integer
	Private YPageCnt As Integer
	Private RPageCnt As Integer

    Private SearchEng As String
    Public ViewTable As String

	''' <summary>
	''' fStrFind and fm are created once per frmMain instance by field initializers, which run
	''' before the constructor body.
	''' </summary>
	Private fStrFind As New frmStrFind
    Private fLogList As StreamWriter
    Private MakeLogDay As Date

    Private fm As New frmCategry

    ''' <summary>
    ''' The constructor must keep the InitializeComponent call, because without it the
    ''' designer-declared controls are never created and stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
