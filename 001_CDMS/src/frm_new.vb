Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports System.Drawing.Printing
Imports System.Windows.Forms


Imports System.Threading
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Data

Imports System.Runtime.InteropServices
Imports System.Net.Mail


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Double fields start at 0 and keep their values between handler calls. Any sum built in them
    ''' must start from a reset, or the previous run's amount carries over.
    ''' </summary>
    Dim TPKG As Double
    Dim TBAL As Double
    Dim TREC As Double
#Region "Window Api"


    ''' <summary>
    ''' The same start-at-zero and carry-over rule as TPKG, TBAL and TREC applies here.
    ''' </summary>
    Dim tpend As Double

    ''' <summary>
    ''' Controls on this form belong to the thread that created it. Work run on these threads must
    ''' go through Invoke or BeginInvoke before it touches any control or grid. Both fields are
    ''' Nothing until a Thread is created, and a Thread object cannot be started twice, so each run
    ''' needs a new instance.
    ''' </summary>
    Dim thread1, thread2 As Threading.Thread


    Dim Pt_type As String

    ''' <summary>
    ''' This value is held as a Double, so it must be converted to Integer before use as a row
    ''' index. CInt rounds to the nearest whole number and sends halves to the even one: 2.5 becomes
    ''' 2 and 3.5 becomes 4.
    ''' </summary>
    Dim CurrentRow_No As Double


    ''' <summary>
    ''' wb and wbmp share one declaration but are separate workbook references, both Nothing at
    ''' first, and each needs its own close and release.
    ''' </summary>
    Dim wb As Excel.Workbook, wbmp As Excel.Workbook 'create excel work book and excel worksheet


    Private heading As String

    Private save_path As String

    Private strFileName As String
    Private strattach As String
    Private pathname As String
    ''' <summary>
    ''' An array declared without bounds stays Nothing until it is assigned or ReDim'd, so calling
    ''' UBound or Length on it before then throws.
    ''' </summary>
    Private temp_array1() As String
    Private attachcount As Integer

#End Region


    Dim flag As Boolean
    Public current_no As Integer        'to recall the current row number
    ''' <summary>
    ''' Integer fields start at 0, which is also a valid first row and column index, so 0 cannot
    ''' stand for "not set" here.
    ''' </summary>
    Dim cur_row As Integer
    ''' <summary>
    ''' mode is Nothing until first assigned. The Visual Basic = operator treats Nothing and an
    ''' empty string as equal, but Is Nothing and String.Equals do not, so the choice of test
    ''' decides the outcome.
    ''' </summary>
    Dim mode As String                  'To keep track of edit/add/initial mode
    ''' <summary>
    ''' The adapter keeps its SelectCommand and connection between calls. Fill opens a closed
    ''' connection itself and closes it again afterwards, but leaves an already open connection
    ''' open.
    ''' </summary>
    Dim pagingAdapter As SqlDataAdapter
    ''' <summary>
    ''' Refilling this DataSet appends rows to its existing tables unless they are cleared first,
    ''' and the same holds for global_table.
    ''' </summary>
    Dim pagingDS As DataSet
    Dim scrollVal As Integer
    ''' <summary>
    ''' Because dates are held as text, equality and ordering are text comparisons and only hold
    ''' when both sides use the same format; as text, "10" sorts before "9".
    ''' </summary>
    Public global_dt As String          'declare global variable for taking todaiys appmt date 
    Public str_shift As String          'for getting the closing date
    Public global_reg As String         'for entering register date to all  
    Public current_srno As Integer      'for appointmentmanagement form cancelation of appml'
    Public current_regtno As Integer    'for setting focus on the records which get changed
    Public current_examdate As String   'for setting focus on the records which get changed' 
    Public sqry As String               'for avoiding another datasetcreation and assigning qry
    Public gridname As String           'for setting the focus in datagridveiw
    Public rowno As Integer             'for setting the focus in datagridveiw
    Public row_srno As Integer          'for setting the focus in datagridveiw
    Public ok_flag As Boolean
    Public srno_new As Integer
    Dim check_registerflag As Boolean
    Dim last_col As String
    Public save_from_other As String
    Dim col_str As String
    Dim tmp_index As Integer
    Dim global_table As DataSet
    Dim tmp_drsrno As Integer

    ''' <summary>
    ''' This is the ANSI entry point, so every String argument is passed as single-byte text in the
    ''' system code page, and characters outside that code page, such as in a file path, reach winmm
    ''' altered. When a reply is wanted, lpstrReturnString must already hold at least uReturnLength
    ''' characters, because winmm writes into that buffer. A non-zero return value is an MCI error
    ''' code, not a count.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
End Class
