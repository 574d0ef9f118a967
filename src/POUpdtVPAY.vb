' Declares the fields of a Windows form that works through payment amounts for an invoice: paid,
' advance, withholding-tax, discount and balance figures each get a text box, and check boxes
' toggle the advance and withholding-tax options. The constructor builds the controls, and Dispose
' releases the component container before the base form cleans up. The fields below the controls
' hold mode flags, query text, permissions and defaults that the class's methods share.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DistAmount As System.Windows.Forms.Button
    Friend WithEvents paidamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents diffcheqcoll As System.Windows.Forms.TextBox
    Friend WithEvents advamnt As System.Windows.Forms.TextBox
    Friend WithEvents chkAdvance As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents whtaxamnt As System.Windows.Forms.TextBox
    Friend WithEvents chkWHTax As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents valueafterwhtax As System.Windows.Forms.TextBox
    Friend WithEvents whtaxpct As System.Windows.Forms.TextBox
    Friend WithEvents invamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents invbal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents netdiff As System.Windows.Forms.TextBox
    Friend WithEvents valueafterdisc As System.Windows.Forms.TextBox
    Friend WithEvents discamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    Dim AddMode As VariantType
    Dim misErrors As VariantType
    Dim MQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    Dim mtranno As Integer
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    Dim mCurrDate As Date
    ''' <summary>
    ''' These allow flags are Boolean fields, so each starts as False until code in the class sets
    ''' it.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' The default location code and project code both start at zero.
    ''' </summary>
    Dim mlocacode_defa As Double = 0
    Dim mlocadesc_defa As String = ""
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean
    Dim mprojcode As Decimal = 0
    Dim mnotetypes As String = ""

    ''' <summary>
    ''' InitializeComponent has to run before anything else, so that the WithEvents controls exist
    ''' before any handler uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from the finalizer, so the managed
            ' components are left alone; the Nothing check covers a form that never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
