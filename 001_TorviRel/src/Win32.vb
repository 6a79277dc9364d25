' Declares kernel32 thread, event and wait functions, with their constants, a start-routine
' delegate and the attribute structure they take. A thread started through CreateThread can be
' polled with GetExitCodeThread against STILL_ACTIVE, or awaited with the wait functions, then
' released with CloseHandle.
Namespace TorviRel
Module Win32
    ''' <summary>
    ''' GetExitCodeThread reports this code while the thread is still running.
    ''' </summary>
    Public Const STILL_ACTIVE = &H103
    ''' <summary>
    ''' As an Integer this literal is -1; as dwMilliseconds it means wait without timeout.
    ''' </summary>
    Public Const INFINITE = &HFFFFFFFF

    ''' <summary>
    ''' The delegate must stay referenced while the thread runs, because the marshalled pointer
    ''' lasts only as long as the delegate.
    ''' </summary>
    Public Delegate Function PLPTHREAD(ByVal Dummy As Integer) As Integer
    Public Declare Function CreateThread Lib "kernel32" (ByRef lpThreadAttributes As SECURITY_ATTRIBUTES, ByVal dwStackSize As Integer, ByVal lpStartAddress As PLPTHREAD, ByVal lpParameter As Integer, ByVal dwCreationFlags As Integer, ByRef lpThreadId As Integer) As Integer
    Public Declare Function GetExitCodeThread Lib "kernel32" (ByVal hThread As Integer, ByRef lpExitCode As Integer) As Integer

    Public Declare Function CreateEvent Lib "kernel32" Alias "CreateEventA" (ByRef lpEventAttributes As SECURITY_ATTRIBUTES, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As String) As IntPtr
    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    ''' <summary>
    ''' A nonzero bWaitAll waits for every handle. Otherwise the result is the index of the
    ''' signalled handle.
    ''' </summary>
    Public Declare Function WaitForMultipleObjects Lib "kernel32" (ByVal nCount As Integer, ByVal lpHandles() As Integer, ByVal bWaitAll As Integer, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hHandle As Integer) As Integer
    ' Declare calls keep their last error for Err.LastDllError, where the runtime can't overwrite it.
    Public Function GetLastError() As Integer
        Return Err.LastDllError
    End Function

    ''' <summary>
    ''' Callers set nLength to the structure's marshalled size before passing it.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Public nLength As Integer
        Public lpSecurityDescriptor As IntPtr
        Public bInheritHandle As Integer
    End Structure
End Module
End Namespace
