' Holds the designer-managed half of a Windows Forms form: toolbar buttons, menu items, a binding
' source, a background worker and a print component, plus private form state and a set of integer
' column positions. Dispose releases the designer's component container before handing off to the
' base form's disposal.
Imports System.ComponentModel

Imports TELTANORSystem.Security
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.generic
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORGenericTemplates

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPayTrans
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), and the
            ' container stays Nothing when no designer components were registered.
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
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents tsbAddAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAcct As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReverse As System.Windows.Forms.ToolStripButton
    Friend WithEvents _AccountsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuAddAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteAcct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNotes As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuQuickView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbQuickView As System.Windows.Forms.ToolStripButton
    Friend WithEvents inpMain As TELTANORSystem.TELTANORInstaPrint
    Friend WithEvents tsmDelete As ToolStripMenuItem
    Friend WithEvents tsbDelete As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsmAttachments As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsbAttachments As ToolStripButton

    ''' <summary>
    ''' Form state shared across the partial class; none of these fields is initialised here.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    Private _CurrentRec As PayTransfer
    Private _LN As LinkNode
    Private _FundMode As FundModes
    Private _SSManager As TELTANORStatusStripManager
    Private _Parent As Control


    ''' <summary>
    ''' Positions 0 through 4, named for line number, account lookup, account, debit and credit.
    ''' </summary>
    Const CLineNum As Integer = 0
    Const CAccountLookup As Integer = 1
    Const CAccount As Integer = 2
    Const CDebit As Integer = 3
    Const CCredit As Integer = 4

    ''' <summary>
    ''' CDist and CDesc both equal 4, the same position as CCredit, so all three address one index.
    ''' </summary>
    Const CDist As Integer = 4
    Const CDesc As Integer = 4


End Class
