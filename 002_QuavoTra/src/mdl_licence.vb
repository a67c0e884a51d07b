''' <summary>
''' Declares the entry points of the native library lc, the two structures its info calls fill, and
''' the numeric status codes its functions return. LC_open hands back a handle through its ByRef
''' argument, and every other function except LC_get_software_info takes that handle until LC_close
''' releases it.
''' </summary>
Module lc
Public Structure LC_hardware_info
    Public developerNumber As Integer
    ''' <summary>
    ''' Marshaled inline as exactly eight bytes inside the structure rather than as a pointer to a
    ''' separate array.
    ''' </summary>
    <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> Public serialNumber() As Byte
    Public setDate As Integer
    Public reservation As Integer
End Structure
Public Structure LC_software_info
    Public version As Integer
    Public reservation As Integer
End Structure

Declare Function LC_open Lib "lc" Alias "LC_open" (ByVal vendor As Integer, ByVal index As Integer, ByRef handle As Integer) As Integer
Declare Function LC_close Lib "lc" Alias "LC_close" (ByVal handle As Integer) As Integer
''' <summary>
''' A Declare without Ansi or Unicode marshals String arguments as ANSI text, so passwords reach the
''' native side as single-byte strings.
''' </summary>
Declare Function LC_passwd Lib "lc" (ByVal handle As Integer, ByVal flag As Integer, ByVal passwd As String) As Integer
''' <summary>
''' The buffer is declared as a single Byte by reference, so the native side receives the address of
''' whatever Byte the caller passes.
''' </summary>
Declare Function LC_read Lib "lc" (ByVal handle As Integer, ByVal block As Integer, ByRef buffer As Byte) As Integer
Declare Function LC_write Lib "lc" (ByVal handle As Integer, ByVal block As Integer, ByRef buffer As Byte) As Integer
Declare Function LC_encrypt Lib "lc" (ByVal handle As Integer, ByRef plaintext As Byte, ByRef ciphertext As Byte) As Integer
Declare Function LC_decrypt Lib "lc" (ByVal handle As Integer, ByRef ciphertext As Byte, ByRef plaintext As Byte) As Integer
Declare Function LC_set_passwd Lib "lc" (ByVal handle As Integer, ByVal flag As Integer, ByVal newpasswd As String, ByVal reties As Integer) As Integer
Declare Function LC_change_passwd Lib "lc" (ByVal handle As Integer, ByVal flag As Integer, ByVal oldpasswd As String, ByVal newpasswd As String) As Integer
Declare Function LC_get_hardware_info Lib "lc" (ByVal handle As Integer, ByRef info As LC_hardware_info) As Integer
Declare Function LC_get_software_info Lib "lc" (ByRef info As LC_software_info) As Integer

''' <summary>
''' Functions return Integer and these codes are Short; the Short widens in a comparison, so
''' LC_SUCCESS matches a return of 0.
''' </summary>
Public Const LC_SUCCESS As Short = 0
Public Const LC_OPEN_DEVICE_FAILED As Short = 1
Public Const LC_FIND_DEVICE_FAILED As Short = 2
Public Const LC_INVALID_PARAMETER As Short = 3
Public Const LC_INVALID_BLOCK_NUMBER As Short = 4
Public Const LC_HARDWARE_COMMUNICATE_ERROR As Short = 5
Public Const LC_INVALID_PASSWORD As Short = 6
Public Const LC_ACCESS_DENIED As Short = 7
Public Const LC_ALREADY_OPENED As Short = 8
Public Const LC_ALLOCATE_MEMORY_FAILED As Short = 9
Public Const LC_INVALID_UPDATE_PACKAGE As Short = 10
Public Const LC_SYN_ERROR As Short = 11
Public Const LC_OTHER_ERROR As Short = 12

End Module
