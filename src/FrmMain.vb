Imports System.Net.Mail
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1Report
Imports C1.Win.C1Sizer
Imports C1.Win.FlexReport
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Class-level Dim fields are Private to FrmMain, so only this class's own code (including its
    ''' other partial files) can read or set lByExit, lReminder and lArDueList. Each starts as False
    ''' until that code assigns it.
    ''' </summary>
    Dim lByExit As Boolean
    Dim lReminder As Boolean
    Dim lArDueList As Boolean
    ''' <summary>
    ''' Like the other Dim Boolean fields, lOpenFirst is Private and starts as False.
    ''' </summary>
    Dim lOpenFirst As Boolean
    ''' <summary>
    ''' lCloseFiles is Private to FrmMain and starts as False until code in this class sets it.
    ''' </summary>
    Dim lCloseFiles As Boolean
End Class
