Imports System.IO
Imports System.Threading

''' <summary>The window that the command line asks for, "" when nothing is asked.</summary>
Public Module StartupRequest
    Public Target As String = ""
End Module

Public Module Program
    ''' <summary>
    ''' The first argument, if any, names the window to open (a dispatcher name such as KONTOPLANF).
    ''' A second copy of the program does not start while the first holds the mutex.
    ''' </summary>
    Sub Main(ByVal args As String())
        If args.Length > 0 Then StartupRequest.Target = args(0)
        Dim ensam As Boolean
        SingleInstanceGuard.AppMutex = New Mutex(True, "ZENMEVAN", ensam)
        ' Mono's named mutexes do not reach other processes; a lock on this file does.
        Dim las As New FileStream(Path.Combine(Path.GetTempPath(), "ZENMEVAN.lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Try
            If ensam Then las.Lock(0, 1)
        Catch ex As IOException
            ensam = False
        End Try
        Try
            If Not ensam Then Exit Sub
            LasInstallningar(Path.Combine(Application.StartupPath, "ZENMEVAN.ini"))
            Application.Run(My.Forms.Startmeny)
        Finally
            If ensam Then SingleInstanceGuard.AppMutex.ReleaseMutex()
            las.Close()
        End Try
    End Sub

    ''' <summary>Reads the start settings file, lines of Namn=värde, into MDlib.</summary>
    Public Sub LasInstallningar(ByVal fil As String)
        For Each line As String In File.ReadLines(fil)
            Dim delar() As String = Split(line, "=", 2)
            If delar.Length < 2 Then Continue For
            Dim varde As String = BLANKBORT(delar(1))
            Select Case BLANKBORT(delar(0))
                Case "ODBC" : odbcsourcer = varde
                Case "Databas" : databasnamn = varde
                Case "Losen" : odbclosen = varde
                Case "KlientID" : KlientID = varde
                Case "Firmanamn" : Firmanamn = varde
                Case "RakenskapID" : rakenskapID = varde
                Case "Specialversion" : specialversion = varde
            End Select
        Next
    End Sub
End Module
