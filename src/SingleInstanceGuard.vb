' Holds one shared Mutex field that any code in the assembly can reach.
Imports System.Threading

Friend Module SingleInstanceGuard
    ''' <summary>
    ''' Starts as Nothing until assigned, so check it before use.
    ''' </summary>
    Public AppMutex As Mutex
End Module
