' Declares the designer-side part of a form that shows one batter's data: the caller passes the
' batter's name and ID through two write-only properties, and the form keeps counters in
' class-level arrays. The constructor runs the designer initialization, and Dispose releases the
' component container before the base form cleans up.
Imports Microsoft.Office.Interop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PersonalData
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Release the container only on an explicit dispose (disposing True), and only if it was
        ' ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own resources are freed even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents BackNo_t As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents daritu_t As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents honrui_t As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents RBI_t As System.Windows.Forms.TextBox
    Friend WithEvents slg_t As System.Windows.Forms.TextBox
    Friend WithEvents obp_t As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents AddDataTitle As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields are filled only through the setters below; with no getters, only this class can
    ''' read them, so the caller must set both before the form uses them.
    ''' </summary>
    Dim TurgetID As String
    Dim TurgetName As String

    '一覧から渡される打者名とＩＤ
    Friend WriteOnly Property PersonalPlayerName() As String
        Set(ByVal value As String)
            TurgetName = value
        End Set
    End Property
    Friend WriteOnly Property PersonalPlayerID() As String
        Set(ByVal value As String)
            TurgetID = value
        End Set
    End Property

    ''' <summary>
    ''' A VB array bound is the upper index, so Team(6) holds 7 elements, indexes 0 to 6.
    ''' </summary>
    Dim Team(6) As String
    Dim TeamID(6) As Integer

    ''' <summary>
    ''' A single trailing As clause types every name before it, so all thirteen arrays are Integer
    ''' with 10 slots each, starting at 0.
    ''' </summary>
    Dim Dasuu(9), Gida(9), Gihi(9), Tokuten(9), RBI(9), Hits(9), Niruida(9), Sanruida(9), Honruida(9), Sansin(9), Tourui(9), TouruiSi(9), Sikyuu(9) As Integer
    Dim GameSu As Integer

    Dim Grounded(9), Flied(9), DoubleP(9), HitByP(9), Keien(9) As Integer
    Dim GK1, GK2, GKS, GK3, GKC, GKP, FKR, FKC, FKL, PKC, PKP, PK1, PK2, PKS, PK3, SWI, LOK, LOB, INF As Integer
    Dim RHit, RCHit, CHit, LCHit, LHit As Integer
    Dim RPBA, LPBA, R_AB, L_AB As Integer
    Dim Throws, Batters, Defense, BackNo As String
    Dim alTeam(16), nlTeam(16), alTeamID(30), nlTeamID(30) As String
    Dim Daten(10), Runs(10), Sout(10), BBs(10), StB(10), CaS(10), Hitt(10), DoubH(10), TripH(10), HomeR(10), AtBat(10), Daseki(10) As Integer

    ''' <summary>
    ''' Each of these four arrays has upper bound 300, giving 301 slots.
    ''' </summary>
    Dim PitcherName(300) As String, PitcherCount(300) As Integer, PitcherTeam(300) As String, PitcherThrow(300) As String

    ''' <summary>
    ''' Here the first As ends the String group, so KaisiId and OwariId are Integer arrays.
    ''' </summary>
    Dim Senkou(200), Koukou(200) As String, KaisiId(200), OwariId(200) As Integer
    Dim gameDay(200), gameID(200), WinorLost(200) As String

    ''' <summary>
    ''' DispSwitch starts at 0 whenever a new form is created.
    ''' </summary>
    Dim DispSwitch As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
