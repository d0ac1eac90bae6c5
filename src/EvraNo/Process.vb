Imports System.Runtime.InteropServices

Namespace EvraNo

''' <summary>
''' Wraps one process found by GetProcesses: its name, ID, thread count and base address are copied
''' once at enumeration and never refreshed, and Kill ends the process by that ID.
''' </summary>
Public Class Process

  <DllImport("toolhelp.dll")> _
  Public Shared Function CreateToolhelp32Snapshot(ByVal flags As Integer, ByVal processid As Integer) As IntPtr

  End Function

  <DllImport("toolhelp.dll")> _
  Public Shared Function CloseToolhelp32Snapshot(ByVal handle As IntPtr) As Integer

  End Function

  ''' <summary>
  ''' GetProcesses treats a return of 1 as one entry written into the caller's buffer and stops on
  ''' any other value.
  ''' </summary>
  <DllImport("toolhelp.dll")> _
  Public Shared Function Process32First(ByVal handle As IntPtr, ByVal pe As Byte()) As Integer

  End Function

  <DllImport("toolhelp.dll")> _
  Public Shared Function Process32Next(ByVal handle As IntPtr, ByVal pe As Byte()) As Integer

  End Function

  ''' <summary>
  ''' Managed copy of the fixed 564-byte entry that the ToolHelp calls fill; ToBytes makes the empty
  ''' buffer and the byte-array constructor parses a filled one.
  ''' </summary>
  Private Class ProcessEntry

    Public dwSize As UInt32
    Public cntUsage As UInt32
    Public th32ProcessID As UInt32
    Public th32DefaultHeapID As UInt32
    Public th32ModuleID As UInt32
    Public cntThreads As UInt32
    Public th32ParentProcessID As UInt32
    Public pcPriClassBase As Long
    Public dwFlags As UInt32
    Public szExeFile As String
    Public th32MemoryBase As UInt32
    Public th32AccessKey As UInt32

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Reads each field at its fixed offset; the exe name field is 260 UTF-16 characters wide, so
    ''' the last two fields sit at 36 + 520 = 556 and 560, and the entry ends at byte 564.
    ''' </summary>
    Public Sub New(ByVal p() As Byte)
      dwSize = GetUInt32(p, 0)
      cntUsage = GetUInt32(p, 4)
      th32ProcessID = GetUInt32(p, 8)
      th32DefaultHeapID = GetUInt32(p, 12)
      th32ModuleID = GetUInt32(p, 16)
      cntThreads = GetUInt32(p, 20)
      th32ParentProcessID = GetUInt32(p, 24)
      pcPriClassBase = GetUInt32(p, 28)
      dwFlags = GetUInt32(p, 32)
      szExeFile = GetString(p, 36, 260 * 2)
      th32MemoryBase = GetUInt32(p, 36 + 260 * 2)
      th32AccessKey = GetUInt32(p, 36 + 260 * 2 + 4)
    End Sub

    Private Shared Function GetUInt32(ByVal barr As Byte(), ByVal offset As Integer) As UInt32
      Return BitConverter.ToUInt32(barr, offset)
    End Function

    Private Shared Sub SetInt32(ByVal barr As Byte(), ByVal offset As Integer, ByVal val As Integer)
      Dim temp As Byte() = BitConverter.GetBytes(val)
      Buffer.BlockCopy(temp, 0, barr, offset, temp.Length)
    End Sub

    ''' <summary>
    ''' Decodes length bytes as UTF-16, so the result keeps any trailing null characters, which
    ''' ExeFileName trims.
    ''' </summary>
    Private Shared Function GetString(ByVal barr As Byte(), ByVal offset As Integer, ByVal length As Integer) As String
      Dim s As String = System.Text.Encoding.Unicode.GetString(barr, offset, length)
      Return s
    End Function

    ''' <summary>
    ''' Only the first four bytes are set, to dwSize = 564, because the ToolHelp calls read that
    ''' size before filling the rest of the zeroed buffer.
    ''' </summary>
    Public Function ToBytes() As Byte()
      Dim p(564 - 1) As Byte
      SetInt32(p, 0, 564)
      Return p
    End Function

    ''' <summary>
    ''' Cuts the decoded name at its first null character, dropping the unused rest of the
    ''' fixed-width field.
    ''' </summary>
    Public ReadOnly Property ExeFileName() As String
      Get
        Return szExeFile.Substring(0, szExeFile.IndexOf(ControlChars.NullChar))
      End Get
    End Property

    Public ReadOnly Property ThreadCountValue() As ULong
      Get
        Return cntThreads
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Enumerates running processes.
  ''' </summary>
  ''' <returns>An array of objects 
  ''' of type Process.</returns>
  ''' <remarks>It uses the ToolHelp API
  ''' to enumerate the processes.</remarks>

  Public Shared Function GetProcesses() As Process()
    ' Stays Nothing when the snapshot handle is not positive, so callers must handle a Nothing
    ' result as well as an empty array.
    Dim Retval() As Process = Nothing

    Dim mh As IntPtr = CreateToolhelp32Snapshot(2, 0)

    If CInt(mh) > 0 Then
      Dim pe As ProcessEntry
      Dim p() As Byte

      Dim res As Integer
      Dim tmp As Process


      Dim entryProcessId As UInt32
      Dim entryBaseAddress As UInt32

      Dim ar As ArrayList = New ArrayList
      Try
        pe = New ProcessEntry
        p = pe.ToBytes
        res = Process32First(mh, p)

        ' The same buffer p is reused: each Process32Next call overwrites it, and a new
        ' ProcessEntry parses the current contents before the next call.
        Do While res = 1
          pe = New ProcessEntry(p)
          entryProcessId = pe.th32ProcessID
          entryBaseAddress = pe.th32MemoryBase

          Dim handle As IntPtr
          handle = New IntPtr(CLng(entryProcessId))

          tmp = New Process(handle, pe.ExeFileName, CInt(pe.ThreadCountValue), entryBaseAddress)
          ar.Add(tmp)

          res = Process32Next(mh, p)
        Loop

      Catch ex As Exception
        Debug.WriteLine("Could not enumerate processes")
      End Try

      ' Runs after the Try, so the snapshot is released and the entries collected so far are
      ' returned even when the loop throws.
      CloseToolhelp32Snapshot(mh)
      Retval = DirectCast(ar.ToArray(GetType(Process)), Process())
    End If

    Return Retval
  End Function


  ''' <summary>
  ''' Terminates the process.
  ''' </summary>
  ''' <remarks>This method uses the
  ''' OpenProcess and TerminateProcess
  ''' functions to terminate the process.</remarks>

  Public Sub Kill()
    Dim p As IntPtr
    Dim r As Boolean

    ' Opens the process by the ID captured at enumeration, with access value 1 and no handle
    ' inheritance.
    p = OpenProcess(1, False, CInt(m_processId))
    ' A null result or -1 ends Kill without terminating or closing anything.
    If p = IntPtr.Zero OrElse p = CType(-1, IntPtr) Then
      Return
    End If

    r = TerminateProcess(p, 0)
    CloseHandle(p)
  End Sub


  <DllImport("coredll.dll")> _
  Private Shared Function OpenProcess(ByVal fdwAccess As Int32, ByVal fInherit As Boolean, ByVal fdwProcessId As Int32) As IntPtr
  End Function

  <DllImport("coredll.dll")> _
  Private Shared Function TerminateProcess(ByVal hProcess As IntPtr, ByVal uExitCode As UInt32) As Boolean
  End Function

  <DllImport("coredll.dll")> _
  Private Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean

  End Function

  Dim m_processName As String
  ''' <summary>
  ''' Holds the numeric process ID, not an OS handle, despite its IntPtr type; Kill converts it back
  ''' to Int32.
  ''' </summary>
  Dim m_processId As IntPtr
  Dim m_threadCount As Integer
  Dim m_baseAddress As UInt32

  Public Sub New()

  End Sub

  ''' <summary>
  ''' Private, so instances that carry data come only from GetProcesses; the public parameterless
  ''' constructor leaves every field empty.
  ''' </summary>
  Private Sub New(ByVal id As IntPtr, ByVal name As String, ByVal thrcount As Integer, ByVal baseaddr As UInt32)
    m_processId = id
    m_processName = name
    m_threadCount = thrcount
    m_baseAddress = baseaddr
  End Sub

  Public Overrides Function ToString() As String
    Return m_processName
  End Function

  Public ReadOnly Property BaseAddress() As UInt32
    Get
      Return m_baseAddress
    End Get
  End Property

  Public ReadOnly Property ThreadCount() As Integer
    Get
      Return m_threadCount
    End Get
  End Property

  Public ReadOnly Property ProcessId() As IntPtr
    Get
      Return m_processId
    End Get
  End Property

  Public ReadOnly Property ProcessName() As String
    Get
      Return m_processName
    End Get
  End Property
End Class

End Namespace
