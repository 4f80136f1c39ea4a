' A designer-generated Windows Forms form that declares its controls and the state it keeps for
' two sides, saki and ato. The state covers string grids for lines and defs, integer score grids,
' batting indexes and running counters. Dispose releases the designer component container before
' the base form, and the constructor builds the controls through InitializeComponent.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InputData
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call (disposing True) and only if a
        ' container exists. On the finalizer path no managed objects are touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, and only after its components, so the form's
        ' own handles outlive the components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents sakiTen As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents atoTen As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RunnerDeath As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BaseMan As System.Windows.Forms.ComboBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents StealSet As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents OutCount As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents SakiPinch As System.Windows.Forms.Button
    Friend WithEvents SakiPR_cmb As System.Windows.Forms.ComboBox
    Friend WithEvents AtoPinch As System.Windows.Forms.Button
    Friend WithEvents AtoPR_cmb As System.Windows.Forms.ComboBox
    Friend WithEvents AtoShubiHen As System.Windows.Forms.Button
    Friend WithEvents SakiShubiHen As System.Windows.Forms.Button
    Friend WithEvents RowDelete As System.Windows.Forms.Button
    Friend WithEvents GameNo As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents AutoCollect As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Thirdman_l As System.Windows.Forms.Label
    Friend WithEvents Secondman_l As System.Windows.Forms.Label
    Friend WithEvents Firstman_l As System.Windows.Forms.Label

    Private MDF As String = ""
    Private LDF As String = ""
    Private MDF2 As String = ""
    Private LDF2 As String = ""

    Private WORK As String = "START"

    ''' <summary>
    ''' The counters start at 1, but OutCounts starts at 0.
    ''' </summary>
    Private Rounds As Integer = 1

    Private OmoteUra As String = "表"
    Private OutCounts As Integer = 0
    Private AtoDaseki As Integer = 1
    Private SakiDaseki As Integer = 1
    Private GameID As Integer = 1

    ''' <summary>
    ''' Visual Basic array bounds are inclusive upper indexes, so (8, 15) gives 9 rows by 16
    ''' columns: row 0 to 8, column 0 to 15.
    ''' </summary>
    Private atoLine(8, 15) As String
    Private atoDefs(8, 15) As String
    Private sakiLine(8, 15) As String
    Private sakiDefs(8, 15) As String

    Private BatMan As String
    Private FirstMan As String
    Private SecondMan As String
    Private ThirdMan As String

    ''' <summary>
    ''' A bound of 8 gives 9 slots, index 0 to 8, one per row of the 9-row line and defs grids.
    ''' </summary>
    Private sakiBatIndex(8) As Integer
    Private atoBatIndex(8) As Integer

    ''' <summary>
    ''' PlayLine and LineDefs have bound 9 and so hold 10 entries, one more than the 9-row grids
    ''' above.
    ''' </summary>
    Friend PlayLine(9) As String
    Friend LineDefs(9) As String
    Friend Runner As Runners
    Private DaidaName As String
    Private DaidaDefens As String
    ''' <summary>
    ''' BaseRunner is Nothing until it is assigned, so any code that reads it must check for Nothing
    ''' first.
    ''' </summary>
    Friend BaseRunner As BaseMen = Nothing

    ''' <summary>
    ''' Each score grid is 9 by 9 and starts as all zeros, because Integer elements default to 0.
    ''' </summary>
    Private sakiScore_AB(8, 8) As Integer
    Private sakiScore_H(8, 8) As Integer
    Private sakiScore_R(8, 8) As Integer
    Private sakiScore_RBI(8, 8) As Integer
    Private sakiScore_SO(8, 8) As Integer
    Private sakiScore_BB(8, 8) As Integer
    Private sakiScore_LOB(8, 8) As Integer
    Private atoScore_AB(8, 8) As Integer
    Private atoScore_H(8, 8) As Integer
    Private atoScore_R(8, 8) As Integer
    Private atoScore_RBI(8, 8) As Integer
    Private atoScore_SO(8, 8) As Integer
    Private atoScore_BB(8, 8) As Integer
    Private atoScore_LOB(8, 8) As Integer
    ''' <summary>
    ''' NowDisp starts with the same value as OmoteUra.
    ''' </summary>
    Private NowDisp As String = "表"

    Friend DefensMan As DefensMen

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the counters and grids already exist
    ''' when the controls are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
