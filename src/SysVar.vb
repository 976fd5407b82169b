Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.DDA
Imports System.Data.SqlClient

''' <summary>
''' As a Module, every field here has one copy shared by all forms, so a change made on one screen
''' is seen by every other; nothing here resets them between uses.
''' </summary>
Module SysVar
    Public iDataFilePath As String
    Public iDataFileName As String
    Public iUserName As String
    Public iUserId As String
    Public iUserRight As String
    Public iPassword As String
    Public iUserEmail As String
    Public iClientName As String
    Public iClientCountry As String
    Public iLicense As Boolean
    Public iLicCode As String
    ''' <summary>
    ''' Document numbers and Ids start at 0 until set; strings start as Nothing, not an empty
    ''' string.
    ''' </summary>
    Public iInvoiceNum As Long
    Public iEstimateNum As Long
    Public iWorkOrderNum As Long
    Public iRetNum As Long
    Public iRetDetId As Long
    Public iPONum As Long ' Purchase Order Num
    Public iPODetId As Long ' Purchase Order Detail Id
    Public iInsId As Long ' Insurance Company Id
    Public iTruckId As Long ' Customer Truck Id
    Public iRetData As String ' Data created by invoice voiding and returned by invoicing screen
    Public iPartCatCode As String ' Currently processed part category code
    Public iRetOpen As Boolean ' Open return invoice after preview - determined by variable returned value when preview exit initiation
    Public iRetWOOpen As Boolean ' Open work order invoice after preview
    Public iDispArList As Boolean ' Display invoice arreas & payments on record selection
    Public iWOAssignedUser As Boolean ' Flag for existence of Assigned User field in the Work Orders table
    Public iDispCustBalance As Boolean ' Flag to indicate Display Customer Balance at Invoicing
    Public iRetVal As String  ' variabe to host drilldown screen return value
    Public iStrData As String ' Data returned by vendor maintenance screen for return processing
    Public iLoginSuccess As Boolean ' Variable to indicate complete login
    Public iFileOpen As Boolean ' Flag to show data file is open
    Public iFileAccess As Boolean ' Flag to indicate data file access status
    Public iGstText As String ' Canadian Goods & Services Tax name
    Public iPstText As String ' Canadian Provincial Sales Tax name
    Public iOtherTax1Text As String ' Other Tax 1 name
    Public iOtherTax2Text As String ' Other Tax 2 name
    Public iOtherTax3Text As String ' Other Tax 3 name
    Public iOtherTax4Text As String ' Other Tax 4 name
    ''' <summary>
    ''' Holds Date.MinValue until assigned.
    ''' </summary>
    Public dPostDate As Date ' Date data posted to database
    ''' <summary>
    ''' The database and table handles stay Nothing until assigned.
    ''' </summary>
    Public VDatabase As IVistaDBDatabase
    Public TInvoiceTable As IVistaDBTable
    Public TInvLabTable As IVistaDBTable
    Public TInvPartTable As IVistaDBTable
    Public TWOrderTable As IVistaDBTable
    Public TWOLabTable As IVistaDBTable
    Public TWOPartTable As IVistaDBTable
    Public TCustomerTable As IVistaDBTable
    Public TSysValueTable As IVistaDBTable
    ''' <summary>
    ''' Numbered access rights; each number must stay distinct, and 1 to 13 are taken.
    ''' </summary>
    Public Const INVOICE_SUPERVISOR As Integer = 1
    Public Const TABLEDATA_MAINTENANCE As Integer = 2
    Public Const PARTS_MAINTENANCE As Integer = 3
    Public Const CUSTOMER_MAINTENANCE As Integer = 4
    Public Const AR_MAINTENANCE As Integer = 5
    Public Const INVOICE_MAINTENANCE As Integer = 6
    Public Const INVOICE_REOPEN As Integer = 7
    Public Const REPORTS_ACCESS As Integer = 8
    Public Const AP_MAINTENANCE As Integer = 9
    Public Const WORKORDER_MAINTENANCE As Integer = 10
    Public Const DECAL_MAINTENANCE As Integer = 11
    Public Const COLLECTION_MAINTENANCE As Integer = 12
    Public Const SYSTEM_MAINTENANCE As Integer = 13
    ''' <summary>
    ''' Built once when the module is first used, so every caller shares this single connection
    ''' object.
    ''' </summary>
    Public TConn As New VistaDBConnection
    ' Lock flags and code tables that DBFOpen.CloseDatabase releases by table name.
    Public LockOn, LockOnInv, LockOnCh, LockOnDr, LockOnPay, LockOnSale, LockOnLog, LockOnInvCh, LockOnTest, LockOnTDef As Boolean
    Public Dorcd, Trncd, Glcod As IVistaDBTable
End Module
