Imports System.Data.SQLite
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Runtime.InteropServices
Imports System.Net

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

#Region "Private Varaibles"

    'Web client that retrive the libray file.
    Private library_client As WebClient
    'Path of the default folder where to put the libray.
    Private library_folder As String
    'Flag that is true if the user request to abort the download.
    Private library_aborted As Boolean
    'Web client that retrive the datasets file.
    Private datasets_client As WebClient
    'Path of the default folder where to put the datasets.
    Private datasets_folder As String
    'Flag that is true if the user request to abort the download.
    Private datasets_aborted As Boolean
    'Index of the next file to retrieve.
    Private datasets_index As Integer
    ' Grid that the right-click menu acts on
    Private dg As Object
    'temporay value to check the type of layers
    'temporay varible to check the type of spectrum
    'temporary variable that store the current configutaion setting
    Private settingsObj As settings
    'temporary boolean to check if the sneder is a valid button

#End Region

#Region "Form Designer"
    ''' <summary>
    ''' The Windows Forms designer maintains this region and the class is marked
    ''' DesignerGenerated. Declarations edited here by hand can be rewritten the next time the
    ''' form is saved in the designer. Renaming a control changes every Handles clause that
    ''' names it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

    ''' <summary>
    ''' The body stays empty because DllImport sends every call to the native SetWindowText in
    ''' user32.dll. The return value is False when the call fails. No CharSet is given, so the
    ''' string is marshalled as ANSI and the runtime binds to SetWindowTextA. Characters outside
    ''' the current code page do not reach the window unchanged. hwnd must be a valid window
    ''' handle, such as a control's Handle.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetWindowText")>
    Public Shared Function SetWindowText(ByVal hwnd As IntPtr, ByVal windowName As String) As Boolean
    End Function
End Class
