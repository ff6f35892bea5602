Imports System.Threading

''' <summary>
''' As a module member, the one lock is shared by all forms.
''' </summary>
Module SingleInstanceGuard
    ' Lås: global så den hålls levande tills processen slutar
    Public AppMutex As System.Threading.Mutex
End Module
