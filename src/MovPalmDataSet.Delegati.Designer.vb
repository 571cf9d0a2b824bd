Option Strict Off
Option Explicit On

Imports System
Imports System.Data

Partial Public Class MovPalmDataSet
    Inherits DataSet
    
    Public Delegate Sub A_CausaliRowChangeEventHandler(ByVal sender As Object, ByVal e As A_CausaliRowChangeEvent)
    
    Public Delegate Sub A_ColoriRowChangeEventHandler(ByVal sender As Object, ByVal e As A_ColoriRowChangeEvent)
    
    Public Delegate Sub A_FamiglieRowChangeEventHandler(ByVal sender As Object, ByVal e As A_FamiglieRowChangeEvent)
    
    Public Delegate Sub A_MagazziniRowChangeEventHandler(ByVal sender As Object, ByVal e As A_MagazziniRowChangeEvent)
    
    Public Delegate Sub A_TagliePosizionaliRowChangeEventHandler(ByVal sender As Object, ByVal e As A_TagliePosizionaliRowChangeEvent)
    
    Public Delegate Sub A_TelaiRowChangeEventHandler(ByVal sender As Object, ByVal e As A_TelaiRowChangeEvent)
    
    Public Delegate Sub A_VelocizzaRowChangeEventHandler(ByVal sender As Object, ByVal e As A_VelocizzaRowChangeEvent)
    
    Public Delegate Sub ConnessioneAssenteBradarenRowChangeEventHandler(ByVal sender As Object, ByVal e As ConnessioneAssenteBradarenRowChangeEvent)
    
    Public Delegate Sub GestioneCampiRowChangeEventHandler(ByVal sender As Object, ByVal e As GestioneCampiRowChangeEvent)
    
    Public Delegate Sub InvioRientroRowChangeEventHandler(ByVal sender As Object, ByVal e As InvioRientroRowChangeEvent)
    
    Public Delegate Sub LogTxRowChangeEventHandler(ByVal sender As Object, ByVal e As LogTxRowChangeEvent)
    
    Public Delegate Sub Movimenti_AbilitatiRowChangeEventHandler(ByVal sender As Object, ByVal e As Movimenti_AbilitatiRowChangeEvent)
    
    Public Delegate Sub Operazioni_AbilitateRowChangeEventHandler(ByVal sender As Object, ByVal e As Operazioni_AbilitateRowChangeEvent)
    
    Public Delegate Sub SiglaMandatoRowChangeEventHandler(ByVal sender As Object, ByVal e As SiglaMandatoRowChangeEvent)
    
    Public Delegate Sub SistemaRowChangeEventHandler(ByVal sender As Object, ByVal e As SistemaRowChangeEvent)
    
    Public Delegate Sub Tab_AppoggioRowChangeEventHandler(ByVal sender As Object, ByVal e As Tab_AppoggioRowChangeEvent)
    
    Public Delegate Sub TipoBarcodeRowChangeEventHandler(ByVal sender As Object, ByVal e As TipoBarcodeRowChangeEvent)
    
    Public Delegate Sub TipoMovimentoRowChangeEventHandler(ByVal sender As Object, ByVal e As TipoMovimentoRowChangeEvent)
    
    Public Delegate Sub TipoOperazioneBarcodeRowChangeEventHandler(ByVal sender As Object, ByVal e As TipoOperazioneBarcodeRowChangeEvent)
    
    Public Delegate Sub TipoOperazioneRowChangeEventHandler(ByVal sender As Object, ByVal e As TipoOperazioneRowChangeEvent)
    
    Public Delegate Sub UtentiRowChangeEventHandler(ByVal sender As Object, ByVal e As UtentiRowChangeEvent)
End Class
