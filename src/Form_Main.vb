' Holds the main form's controls and working state. The designer-built controls, such as the menu
' items, the gear combo boxes, the panels, the labels and the buttons, sit in WithEvents fields.
' Untyped arrays gather controls and values by index so that code can loop over them. The
' constructor builds the controls before anything else can touch them. Dispose releases the
' component container and then the base form.
Option Strict Off
Option Explicit On 

Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Not declared WithEvents, so no Handles clause can attach to this menu.
	''' </summary>
	Private mainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents Panel_Main As System.Windows.Forms.Panel
	Friend WithEvents CB_Final As System.Windows.Forms.ComboBox
	Friend WithEvents CB_Primary As System.Windows.Forms.ComboBox
	Friend WithEvents CB_6th As System.Windows.Forms.ComboBox
	Friend WithEvents CB_1st As System.Windows.Forms.ComboBox
	Friend WithEvents CB_2nd As System.Windows.Forms.ComboBox
	Friend WithEvents CB_3rd As System.Windows.Forms.ComboBox
	Friend WithEvents CB_4th As System.Windows.Forms.ComboBox
	Friend WithEvents CB_5th As System.Windows.Forms.ComboBox
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents lbFix6 As System.Windows.Forms.Label
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents lbFix5 As System.Windows.Forms.Label
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents lbFix4 As System.Windows.Forms.Label
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents lbFix3 As System.Windows.Forms.Label
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents lbFix2 As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents lbFix1 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg1 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg2 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg6 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg5 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg4 As System.Windows.Forms.Label
	Friend WithEvents lbSpOrg3 As System.Windows.Forms.Label
	Friend WithEvents lbFix8 As System.Windows.Forms.Label
	Friend WithEvents lbFix7 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg1 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg6 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg5 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg4 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg3 As System.Windows.Forms.Label
	Friend WithEvents lbSpChg2 As System.Windows.Forms.Label
	Friend WithEvents lbDifOrg5 As System.Windows.Forms.Label
	Friend WithEvents lbDifOrg4 As System.Windows.Forms.Label
	Friend WithEvents lbDifOrg3 As System.Windows.Forms.Label
	Friend WithEvents lbDifChg2 As System.Windows.Forms.Label
	Friend WithEvents lbDifOrg2 As System.Windows.Forms.Label
	Friend WithEvents lbDifChg5 As System.Windows.Forms.Label
	Friend WithEvents lbDifChg4 As System.Windows.Forms.Label
	Friend WithEvents lbDifChg3 As System.Windows.Forms.Label
	Friend WithEvents lbChangeNe5 As System.Windows.Forms.Label
	Friend WithEvents lbChangeNe4 As System.Windows.Forms.Label
	Friend WithEvents lbChangeNe3 As System.Windows.Forms.Label
	Friend WithEvents lbChangeNe2 As System.Windows.Forms.Label
	Friend WithEvents lbDifChg1 As System.Windows.Forms.Label
	Friend WithEvents lbDifOrg1 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed1 As System.Windows.Forms.Label
	Friend WithEvents lbChangeNe1 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed6 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed5 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed4 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed3 As System.Windows.Forms.Label
	Friend WithEvents lbDifSpeed2 As System.Windows.Forms.Label
	Friend WithEvents lbDifNe1 As System.Windows.Forms.Label
	Friend WithEvents lbDifNe5 As System.Windows.Forms.Label
	Friend WithEvents lbDifNe4 As System.Windows.Forms.Label
	Friend WithEvents lbDifNe3 As System.Windows.Forms.Label
	Friend WithEvents lbDifNe2 As System.Windows.Forms.Label
	Friend WithEvents Pan_Graph As System.Windows.Forms.Panel
	Friend WithEvents PB_Graph As System.Windows.Forms.PictureBox
	Friend WithEvents btMode As System.Windows.Forms.Button
	Friend WithEvents btSelectCansel As System.Windows.Forms.Button
	Friend WithEvents btSelectOK As System.Windows.Forms.Button
	''' <summary>
	''' Declared without bounds, so these stay Nothing until they are assigned, and indexing them
	''' before then throws.
	''' </summary>
	Dim CB_Gear() As ComboBox
	Dim Pan_Gear() As Panel
	Dim Pan_Comb() As Panel
	''' <summary>
	''' VB array bounds are inclusive, so (1, 6) gives 2 rows by 7 columns, 14 labels in all.
	''' </summary>
	Dim lbSpeed(1, 6) As Label
	Dim lbDifSpeed(6) As Label
	Dim lbDifNe(6) As Label
	''' <summary>
	''' This gives 2 rows by 6 columns (indices 0 to 5), one column fewer than lbSpeed.
	''' </summary>
	Dim lbDif(1, 5) As Label
	Dim lbChangeNe(5) As Label
	Dim colorCB(6) As System.Drawing.Color
	Dim colorPan(6) As System.Drawing.Color
	Dim lbMain(6) As Label
	Dim lbCounter(6) As Label
	Dim lbTarget As Label
	Dim NUDs(6) As NumericUpDown
	''' <summary>
	''' Same 2-by-7 shape as lbSpeed, so each speed value can pair with the label at the same
	''' indices.
	''' </summary>
	Dim sngSpeed(1, 6) As Single  '0:org  1:new
	Dim blPressed As Boolean
	Dim intOrgY As Integer = 0
	Dim intOrgX As Integer = 0
	Dim intSensY As Integer = 80
	Dim intSensX As Integer = 80
	Dim blCombiExist As Boolean
	Dim strMachine As String

	''' <summary>
	''' No bounds are given, so both arrays stay Nothing until they are sized.
	''' </summary>
	Dim intFinDrive() As Integer
	Dim intFinDriven() As Integer

	Dim intMaxPlan As Integer
	''' <summary>
	''' Starts as a 1-by-1 array, so it is never Nothing. Index 1 in the first dimension does not
	''' exist until the array is resized. ReDim Preserve can grow only the last dimension.
	''' </summary>
	Dim intPrimary(,) As Integer = New Integer(0, 0) {}  '0:Max  1:ｶｳﾝﾀｰ
	''' <summary>
	''' Each Combi array starts with exactly one slot at index 0 rather than Nothing. Reading Length
	''' or index 0 before any resize does not throw.
	''' </summary>
	Dim cmbFinal() As Combi = New Combi(0) {}
	Dim cmbPrimary() As Combi = New Combi(0) {}
	Dim cmbGear1() As Combi = New Combi(0) {}
	Dim cmbGear2() As Combi = New Combi(0) {}
	Dim cmbGear3() As Combi = New Combi(0) {}
	Dim cmbGear4() As Combi = New Combi(0) {}
	Dim cmbGear5() As Combi = New Combi(0) {}
	Dim cmbGear6() As Combi = New Combi(0) {}
	''' <summary>
	''' A 1-by-1 array at start. A later ReDim Preserve could enlarge only the second dimension.
	''' </summary>
	Dim blM34(,) As Boolean = New Boolean(0, 0) {}
	''' <summary>
	''' 6 rows by 1 column. With Preserve, only the column count can change while the rows stay
	''' fixed at 6.
	''' </summary>
	Dim blGearPlan(5, 0) As Boolean
	''' <summary>
	''' Starts at 13800 before any other value is assigned.
	''' </summary>
	Dim intShiftNeOrg As Integer = 13800
	Dim strSelected() As String
	Dim strNowPlan As String

	Dim blListLoaded As Boolean
	''' <summary>
	''' 7 rows by 1 column. Growing the column count with ReDim Preserve keeps the 7 rows and their
	''' contents.
	''' </summary>
	Dim strComb(,) As String = New String(6, 0) {}
	Dim intMaxComb As Integer
	Dim blLandscape As Boolean

	''' <summary>
	''' One slot at index 0, holding Nothing until something is assigned.
	''' </summary>
	Dim strTempFiles(0) As String

	''' <summary>
	''' Starting size of 480 by 536, set before the form first lays out.
	''' </summary>
	Dim intPastWidth As Integer = 480
	Dim intPastHeight As Integer = 536
	Dim blFormLoaded As Boolean
	'-------V0.8------
	Dim strCommands() As String
	Dim intPanelMode As Integer
	Dim blBeamSave As Boolean
	Dim pbSelectGraphs() As PictureBox
	Dim pbSelectPlans() As PictureBox

	''' <summary>
	''' Both functions come from CoreDll.dll, the Windows CE system library. They read or set
	''' whether the input method is open for the input-context handle passed in.
	''' </summary>
	Private Declare Function ImmGetOpenStatus Lib "CoreDll.dll" (ByVal himc As IntPtr) As Boolean
	Private Declare Function ImmSetOpenStatus Lib "CoreDll.dll" (ByVal himc As IntPtr, ByVal b As Boolean) As Boolean

	''' <summary>
	''' The controls exist only after InitializeComponent runs. Code that reads a control field must
	''' run after this call.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' components can be Nothing when the designer added no container components, so it is
		' checked before Dispose is called.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' Runs whether disposing is True or False, so the base form always releases its own
		' resources.
		MyBase.Dispose(disposing)
	End Sub

End Class
