' Designer half of a Windows form: a disposal override that releases the designer's component
' container, toolbar and menu controls, private state for the form's mode, status strip, fund mode
' and current record, and fixed grid column positions. An enum maps those positions to column
' meanings.
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.ACommonStrings

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddTransWarrant
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from a finalizer, and the
            ' container stays Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control moves the
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents tsbCopyAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPasteAccount As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuCopyAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPasteAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNextAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNextAccount As System.Windows.Forms.ToolStripMenuItem

    Private _Mode As DATA_FORM_MODE
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private _LN As LinkNode
    Private _FundMode As FundModes
    Private _CurrentRec As PayTransfer

    Public Event CloseAllForms As CloseAllFormsEventHandler
    Private _copiedAcctClass() As String
    ''' <summary>
    ''' Zero-based grid column indices.
    ''' </summary>
    Private Const CLineNum As Integer = 0
    Private Const CAccountLookup As Integer = 1
    Private Const CAccount As Integer = 2
    Private Const CAdjGross As Integer = 3
    Private Const CPercent As Integer = 4

    ''' <summary>
    ''' Grid columns by meaning: the net share of a split is its percent of the payline.
    ''' </summary>
    Private Enum AcctCols
        ''' <summary>
        ''' The enum reuses the constants, so changing one constant moves both names together;
        ''' Account is index 2, the third column.
        ''' </summary>
        Account = CAccount
        Amount = CAdjGross
        NetAmount = CPercent
    End Enum

End Class
