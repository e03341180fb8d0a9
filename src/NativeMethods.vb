''' <summary>
''' The kernel32 functions that load the LZNV SDK DLL and find its export. Declare sets SetLastError,
''' so Marshal.GetLastWin32Error reads their error code. "kernel32" has no ".dll" so that Mono, which
''' maps "kernel32.dll" into itself, finds stubs/kernel32.c built as libkernel32.so beside the program.
''' </summary>
Friend NotInheritable Class NativeMethods

    Friend Declare Auto Function LoadLibrary Lib "kernel32" (lpFileName As String) As IntPtr

    Friend Declare Ansi Function GetProcAddress Lib "kernel32" (hModule As IntPtr, lpProcName As String) As IntPtr

    Friend Declare Function FreeLibrary Lib "kernel32" (hModule As IntPtr) As Boolean
End Class
