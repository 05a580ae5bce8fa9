' Protects and unprotects strings in memory with the Windows CryptProtectMemory and
' CryptUnprotectMemory calls. Each shared method builds a new DPAPI helper, which copies the text
' into a pinned buffer padded to whole 16-byte blocks. The helper then transforms the buffer in
' place, reads it back and is disposed, which zeroes and unpins the buffer. Because the
' same-process flag is used, only this process can unprotect text protected here.
Imports System.Runtime.InteropServices
Public Class DVAPI
    Public Enum CRYPTPROTECTMEMORY
        PROTECTMEMORY_BLOCK_SIZE = 16
        PROTECTMEMORY_SAME_PROCESS = &H0
        PROTECTMEMORY_CROSS_PROCESS = &H1
    End Enum
    ''' <summary>
    ''' Example: 5 characters fill one 16-byte block, which comes back as 8 characters.
    ''' </summary>
    Public Shared Function ProtectData(ByVal DataIn As String) As String
        Using cDpApi As New DPAPI(DataIn)
            Return cDpApi.Encrypt(DataIn)
        End Using
    End Function

    ''' <summary>
    ''' An 8-character protected string is 16 bytes, already a whole block, so the constructor's
    ''' rounding leaves the size unchanged.
    ''' </summary>
    Public Shared Function UnprotectData(ByVal DataIn As String) As String
        Using cDpApi As New DPAPI(DataIn)
            Return cDpApi.Decrypt(DataIn)
        End Using
    End Function
End Class

Class DPAPI
    Implements IDisposable

    Private Declare Auto Function CryptProtectMemory Lib "Crypt32.dll" (ByVal pDataIn As IntPtr, ByVal cbDataIn As UInteger, ByVal dwFlags As UInteger) As Boolean

    Private Declare Auto Function CryptUnprotectMemory Lib "Crypt32.dll" (ByVal pDataIn As IntPtr, ByVal cbDataIn As UInteger, ByVal dwFlags As UInteger) As Boolean

    Private _gcHandle As GCHandle

    Private _cbData As Integer

    Private disposedValue As Boolean

    Public Sub New(ByVal DataIn As String)
        ' Byte size of the text, e.g. 5 chars times SystemDefaultCharSize 2 gives 10 bytes, rounded
        ' up to whole blocks: 16.
        Me._cbData = (DataIn.Length * (Marshal.SystemDefaultCharSize))
        Me._cbData = (((Me._cbData + DVAPI.CRYPTPROTECTMEMORY.PROTECTMEMORY_BLOCK_SIZE - 1) \ DVAPI.CRYPTPROTECTMEMORY.PROTECTMEMORY_BLOCK_SIZE) _
                    * DVAPI.CRYPTPROTECTMEMORY.PROTECTMEMORY_BLOCK_SIZE)
        ' The upper bound gives _cbData + 1 bytes, and bytes past the copied text stay zero and
        ' act as the padding.
        Dim _pinData(Me._cbData) As Byte
        ' Pinning keeps the address fixed for the native call and the later copies.
        Me._gcHandle = GCHandle.Alloc(_pinData, GCHandleType.Pinned)
        Marshal.Copy(DataIn.ToCharArray, 0, Me._gcHandle.AddrOfPinnedObject, DataIn.Length)
    End Sub

    Public Function Encrypt(ByVal DataIn As String) As String
        If Not CryptProtectMemory(Me._gcHandle.AddrOfPinnedObject, Me._cbData,
                           DVAPI.CRYPTPROTECTMEMORY.PROTECTMEMORY_SAME_PROCESS) Then Throw New ComponentModel.Win32Exception()
        ' The whole protected block is returned, so UnprotectData gets every byte back.
        Dim cipherTextChars(Me._cbData \ Marshal.SystemDefaultCharSize - 1) As Char
        Marshal.Copy(Me._gcHandle.AddrOfPinnedObject, cipherTextChars, 0, cipherTextChars.Length)
        Return New String(cipherTextChars)
    End Function

    Public Function Decrypt(ByVal DataIn As String) As String
        If Not CryptUnprotectMemory(Me._gcHandle.AddrOfPinnedObject, Me._cbData,
                             DVAPI.CRYPTPROTECTMEMORY.PROTECTMEMORY_SAME_PROCESS) Then Throw New ComponentModel.Win32Exception()
        Dim plainTextChars(DataIn.Length - 1) As Char
        Marshal.Copy(Me._gcHandle.AddrOfPinnedObject, plainTextChars, 0, DataIn.Length)
        ' The block's padding comes back as trailing NUL characters.
        Return New String(plainTextChars).TrimEnd(ChrW(0))
    End Function

    ''' <summary>
    ''' Zeroes every byte of the padded block before unpinning, and disposedValue stops a second
    ''' call from freeing the handle again.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            Dim i As Integer = 0
            Do While i < Me._cbData
                Marshal.WriteByte(Me._gcHandle.AddrOfPinnedObject, i, CByte(0))
                i += 1
            Loop
            Me._gcHandle.Free()
            Me.disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
