' Declares the form's designer-side state: the controls it binds events to, the constants and
' private fields it keeps. The Dispose override releases the designer component container before
' handing cleanup to the base form.
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Security.Cryptography


Imports Retail.ModuleObjects

Imports System.Threading.Thread


Imports System.Math
Imports System.IO.File



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only during explicit disposal, not from a finalizer, and only
        ' if it was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths, so the form's own window resources are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets Handles clauses in the class's other parts bind to
    ''' their events.
    ''' </summary>
    Friend WithEvents _chkAllAziende As System.Windows.Forms.CheckBox
    Friend WithEvents _pgConsumo As System.Windows.Forms.TabPage
    Friend WithEvents gbSettaggiAutoConsumo As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAllert As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txtImportoGiornaliero As Retail.textBoxCustomPlus
    Friend WithEvents _chkBloccaSforamento As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _bnEliminaConsumo As System.Windows.Forms.Button
    Friend WithEvents _rbAvviso As System.Windows.Forms.RadioButton
    Friend WithEvents _rbMsg As System.Windows.Forms.RadioButton
    Friend WithEvents _chkEscludiEsenti As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAbilitaConsumi As System.Windows.Forms.CheckBox

    Private _CLSrescaleForm As RidimensionamentoForm


    ''' <summary>
    ''' Holds the class's own name as a string constant.
    ''' </summary>
    Private Const NOMEFORM As String = "A023_Operatori"

    Private Const MSGPREFX As String = "0044"

#Region "PROPRIETA"
    Private _contenitoreMDI As Form
    Private _chiamante As Form
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' The data set, the SQL data adapter and the SQL connection are kept as form-level fields, so
    ''' they outlive any single method call.
    ''' </summary>
    Private _ds As DataSet
    Private _da As System.Data.SqlClient.SqlDataAdapter
    Private _conn As System.Data.SqlClient.SqlConnection

    Private _artOperatore As _Strutture.Operatore
    Private _iCount As Integer
    Private _codiceAzienda As String

#End Region
End Class
