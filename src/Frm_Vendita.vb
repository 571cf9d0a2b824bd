' Partial class holding the form's designer-side declarations: the controls it shows, the private
' fields that keep its state between event handlers, the constructor and the cleanup run when the
' form is disposed. Each control is declared WithEvents, so handlers elsewhere in the class can
' attach with Handles clauses.
Imports System.Data.SqlServerCe.SqlCeException
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports system.globalization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-bound
    ''' handlers to the new instance. Until a control is assigned, the field is Nothing.
    ''' </summary>
    Friend WithEvents txtDisposizione As System.Windows.Forms.TextBox
    Friend WithEvents LabDispo As System.Windows.Forms.Label
    Friend WithEvents titolo_lista_reale As System.Windows.Forms.Label
    Friend WithEvents titolo_lista_teorica As System.Windows.Forms.Label
    Friend WithEvents dgPrelievoTeorico As System.Windows.Forms.DataGrid
    Friend WithEvents dgPrelievoReale As System.Windows.Forms.DataGrid
    Friend WithEvents Panel_Vendita As System.Windows.Forms.Panel
    Friend WithEvents Panel_Associazione As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInviaAss As System.Windows.Forms.Button
    Friend WithEvents dgAssociazione As System.Windows.Forms.DataGrid
    Friend WithEvents btnRimuovi As System.Windows.Forms.Button
    Friend WithEvents labMtPezze As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labMtDispo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTolleranza As System.Windows.Forms.TextBox
    Friend WithEvents labTolleranza As System.Windows.Forms.Label
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents dgArtCol As System.Windows.Forms.DataGrid
    Friend WithEvents labQtaTeorica As System.Windows.Forms.Label
    Friend WithEvents labQtaReale As System.Windows.Forms.Label
    Friend WithEvents chkPezze As System.Windows.Forms.CheckBox
    Friend WithEvents labNrPezze As System.Windows.Forms.Label
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents labCau As System.Windows.Forms.Label
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents btnDelQta As System.Windows.Forms.Button
    Friend WithEvents pnlQta As System.Windows.Forms.Panel
    Friend WithEvents labNrPezzeForzate As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents chk1collo As System.Windows.Forms.CheckBox
    Friend WithEvents chkCambioCollo As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These tables are shared by every method of the form, and each stays Nothing until some code
    ''' assigns it.
    ''' </summary>
    Private tableTeorica, tableReale, tableArtCol As DataTable
    Private tableRigOrd As DataTable
    ''' <summary>
    ''' Boolean fields start as False, so every flag is off until code sets it.
    ''' </summary>
    Private bPezzeForzate, bTableReale_vuota As Boolean
    Private bListaOff As Boolean
    Private bseleziona_riga As Boolean
    Private TableRicerca As DataTable
    Private bcreateTabelle As Boolean
    Private sArticolo As String
    Private sColore As String
    ''' <summary>
    ''' Integer fields start at zero.
    ''' </summary>
    Private iNrPezzeForzate As Integer
    ''' <summary>
    ''' The array is Nothing until it is sized with ReDim, so reading it earlier throws.
    ''' </summary>
    Private lstForzate() As Integer
    Private nrPrelevate As Integer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first. When disposing is False, as on the
        ' finalizer path, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, letting the Form release its own controls and window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub
End Class
