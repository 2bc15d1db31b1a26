' Declares the fields and constants of a Windows Forms window marked as designer generated. The
' fields cover labels, group boxes, five SqlCommand objects, a SqlDataAdapter with a typed
' mailing-list dataset, a date picker, a button and a UPS shipping component from the nsoftware
' InShip library. Private constants fix the mail server, the mail addresses, the subject text, a
' web-service address with its login and a linked-server name prefix. The private fields hold
' shared state: connection strings, working DataSets, start and stop times, and integer counters.
' Because Form1 is a Partial class, these members are visible to every part of Form1 and to no
' other type.
Imports nsoftware.InShip
Imports Microsoft.Web.Services3
Imports WSiWorks.ServiceReference1
Imports System.Drawing.Image
Imports rtv = System.Reflection.AssemblyTitleAttribute 'app title
Imports System.Web.Mail
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math
Imports WSiWorks.CStoAPICall
Imports nsoftware.InShip.InShipLicenseException

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that the Windows Forms designer pattern uses to group non-visual components so
    ''' they can be disposed with the form. It stays Nothing if none are added.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblManInsertQty As System.Windows.Forms.Label
    Friend WithEvents lblManDelete As System.Windows.Forms.Label
    Friend WithEvents lblManUpdate As System.Windows.Forms.Label
    Friend WithEvents lblManAction As System.Windows.Forms.Label
    Friend WithEvents lblManInsert As System.Windows.Forms.Label
    Friend WithEvents gbxInventory As System.Windows.Forms.GroupBox
    Friend WithEvents lblInvDeleteQty As System.Windows.Forms.Label
    Friend WithEvents lblInvUpdateQty As System.Windows.Forms.Label
    Friend WithEvents lblInvInsertQty As System.Windows.Forms.Label
    Friend WithEvents lblInvDelete As System.Windows.Forms.Label
    Friend WithEvents lblInvUpdate As System.Windows.Forms.Label
    Friend WithEvents lblInvAction As System.Windows.Forms.Label
    Friend WithEvents lblInvInsert As System.Windows.Forms.Label
    Friend WithEvents lblProdInsertQty As System.Windows.Forms.Label
    Friend WithEvents lblCompareDuration As System.Windows.Forms.Label
    Friend WithEvents lblPrevCompareDuration As System.Windows.Forms.Label
    Friend WithEvents gbxActionDuration As System.Windows.Forms.GroupBox
    Friend WithEvents lblDeleteDuration As System.Windows.Forms.Label
    Friend WithEvents lblUpdateDuration As System.Windows.Forms.Label
    Friend WithEvents lblInsertDuration As System.Windows.Forms.Label
    Friend WithEvents lblDeletes As System.Windows.Forms.Label
    Friend WithEvents lblUpdates As System.Windows.Forms.Label
    Friend WithEvents lblActDuration As System.Windows.Forms.Label
    Friend WithEvents lblActAction As System.Windows.Forms.Label
    Friend WithEvents lblInserts As System.Windows.Forms.Label
    ''' <summary>
    ''' These SqlCommand fields are declared WithEvents, so methods can handle their events with
    ''' Handles clauses. They are declared only, and each is Nothing until an instance is assigned.
    ''' </summary>
    Friend WithEvents TransDataInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents ErrorLogInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetChgHdrUpdSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetChgSubUpdSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents InventoryUpdateSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents lblDataGrid As System.Windows.Forms.Label
    Friend WithEvents lblLastExecuted As System.Windows.Forms.Label
    Friend WithEvents lblLastRun As System.Windows.Forms.Label
    Friend WithEvents lblMergeStatus As System.Windows.Forms.Label
    Friend WithEvents GetLastTransactionSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnMailingList As System.Windows.Forms.Button
    Friend WithEvents MailingListSelCmd As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' In ADO.NET a SqlDataAdapter's Fill copies query rows into a DataSet. Here the adapter and
    ''' the typed DsMailingList from the dataSync namespace are only declared side by side.
    ''' </summary>
    Friend WithEvents daMailingList As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DsMailingList As dataSync.DsMailingList
    Friend WithEvents lblShipDate As System.Windows.Forms.Label
    Friend WithEvents dtpShipDate As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Being WithEvents, this field can have the component's events handled directly through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Upsship1 As nsoftware.InShip.Upsship

#Region "Constants"

    ''' <summary>
    ''' The To and From constants hold the same address, and the subject line is fixed text for
    ''' every message built from these values.
    ''' </summary>
    Private Const mailServer As String = "mail.storefront.example"
    Private Const ToMail As String = "store@storefront.example"
    Private Const FromMail As String = "store@storefront.example"
    Private Const SubjectLine As String = "CallaNex-To-Storefront Error"
    ''' <summary>
    ''' Address of an ASMX (SOAP) endpoint. The two constants below hold the login paired with it.
    ''' </summary>
    Private Const WebServiceURL As String = "http://www.storefront.example/ipx.asmx"
    Private Const wsiUserEmail As String = "wsiuser@mail.example"
    Private Const wsiPassword As String = "YOUR_WSI_PASSWORD"
    ''' <summary>
    ''' A bracketed server, a database and a schema joined by dots. Appending ".TableName" forms a
    ''' SQL Server four-part object name such as [REMSF].StorefrontDB.dbo.TableName.
    ''' </summary>
    Private Const SFDBSrv As String = "[REMSF].StorefrontDB.dbo"
#End Region

#Region "Properties"

    Private intTimeCount As Integer
    Private intRefreshRate As Integer
    Private listBool As Boolean
    ''' <summary>
    ''' The three connection strings are Nothing until assigned.
    ''' </summary>
    Private strCCConn As String
    Private strSFConn As String
    Private strMMConn As String
    ''' <summary>
    ''' Each DataSet field starts as Nothing. Reading its Tables before a DataSet is assigned raises
    ''' a NullReferenceException.
    ''' </summary>
    Private dsCCVendors As DataSet
    Private dsSFManufacturers As DataSet
    Private dsCCCategories As DataSet
    Private dsCCDistinctCategories As DataSet
    Private dsGetCCHdrProducts As DataSet
    Private dsGetCCSubProducts As DataSet
    Private dsLoadSFProductManufacturer As DataSet
    Private dsNotImported As DataSet
    Private dsGetSubCategories As DataSet
    Private dsGetChgHdrCategories As DataSet
    Private dsGetChgVendors As DataSet
    Private dsGetChgHdrProducts As DataSet
    Private dsGetChgSubProducts As DataSet
    Private dsLUInventoryIDByPLU As DataSet
    ''' <summary>
    ''' These fields come as start/stop pairs. Subtracting one DateTime from another gives a
    ''' TimeSpan, so a start of 10:00:00 and a stop of 10:00:05 give 5 seconds. Unassigned fields
    ''' are DateTime.MinValue, so an untouched pair gives zero.
    ''' </summary>
    Private dtTimerStart As DateTime
    Private dtCompareStart As DateTime
    Private dtCompareStop As DateTime
    Private dtInsertStart As DateTime
    Private dtInsertStop As DateTime
    Private dtUpdateStart As DateTime
    Private dtUpdateStop As DateTime
    Private dtDeleteStart As DateTime
    Private dtDeleteStop As DateTime
    ''' <summary>
    ''' Twelve counters: insert, update and delete for each of four groups. As Integer fields they
    ''' start at 0. Under VB's default checked arithmetic, going past 2,147,483,647 raises an
    ''' OverflowException.
    ''' </summary>
    Private intCategoryInsert As Integer
    Private intCategoryUpdate As Integer
    Private intCategoryDelete As Integer
    Private intManufacturerInsert As Integer
    Private intManufacturerUpdate As Integer
    Private intManufacturerDelete As Integer
    Private intProductsInsert As Integer
    Private intProductsUpdate As Integer
    Private intProductsDelete As Integer
    Private intInventoryInsert As Integer
    Private intInventoryUpdate As Integer
    Private intInventoryDelete As Integer
    ''' <summary>
    ''' Holds DateTime.MinValue until a value is assigned.
    ''' </summary>
    Private dtLastExecuted As DateTime
    ''' <summary>
    ''' Declared as String rather than DateTime, and Nothing until assigned.
    ''' </summary>
    Private strtFedExShipTimestamp As String

#End Region

End Class
