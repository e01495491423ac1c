' Keeps process-wide state in Shared fields of a nested class, so every reader and writer in the
' program shares one copy; most string fields start empty.
Imports System.Net.Http

Module Variables
    Public Class Globals
        Public Shared UserId As String = ""
        Public Shared SnInternal As String = ""

        Public Shared EmailAddress As String = ""
        Public Shared FullName As String = ""
        Public Shared Sisma As String = ""
        Public Shared Tochna As String = "AliFast"
        Public Shared UserStatus As String = "Demo"
        ''' <summary>
        ''' Read from the application's product version once, when the class's Shared fields are
        ''' first initialized.
        ''' </summary>
        Public Shared Girsa As String = Application.ProductVersion
        Public Shared StartDate As String = ""
        Public Shared EndDate As String = ""
        Public Shared SoftwareEmailName As String = "Example Softwares"
        Public Shared SoftwareEmail As String = "info@softwares.example"
        Public Shared sqlSend As String = ""
        Public Shared urlSend As String = ""
        Public Shared responseSend As String = ""
        Public Shared CheckEmailValidation As String = ""
        Public Shared TochnaUrl As String = "https://best.softwares.example/affilliexpress/"

        Public Shared Peilut As String = ""
        Public Shared Hodaa As String = ""
        Public Shared AdkenPratim As Integer = 0
        Public Shared SugKesher As Integer = 0
        ''' <summary>
        ''' Appends a backslash-prefixed file name to the startup folder, so a startup path of
        ''' C:\App gives C:\App\NoPic.jpg.
        ''' </summary>
        Public Shared NoPic As String = Application.StartupPath + "\NoPic.jpg"
        Public Shared PirsometClick As Integer = 0
    End Class


End Module
