' The Windows CE calls below (coredll.dll, aygshell.dll) exist only on the device. They are plain
' stand-ins here, with their signatures kept, returning what a device with no other windows
' returns: no window to walk, so EnumerateTopWindows finds none.
Imports System.Runtime.InteropServices

Namespace EvraNo

''' <summary>
''' Plain holder pairing a window handle with the caption read when EnumerateTopWindows found it;
''' ToString returns the caption so list controls display it.
''' </summary>
Public Class Window

  Dim hwnd As IntPtr
  Dim caption As String

  Public Property Handle() As IntPtr
    Get
      Return hwnd
    End Get
    Set(ByVal value As IntPtr)
      hwnd = value
    End Set
  End Property

  Public Property Text() As String
    Get
      Return caption
    End Get
    Set(ByVal value As String)
      caption = value
    End Set
  End Property

  Public Overrides Function ToString() As String
    Return caption
  End Function
End Class


Public Class WindowHelper

  ''' <summary>
  ''' Walks the window list with GetWindow, starting from code 0 relative to the active window and
  ''' stepping with code 2 until a zero handle, and keeps only valid, visible, parentless windows
  ''' with a non-empty caption.
  ''' </summary>
  Public Shared Function EnumerateTopWindows() As Window()
    Dim Retval() As Window = Nothing
    Dim length As Integer
    Dim caption As String = Nothing

    Dim al As New ArrayList
    Dim hWnd As IntPtr = IntPtr.Zero
    Dim win As Window

    win = Nothing
    hWnd = GetActiveWindow()
    hWnd = GetWindow(hWnd, 0)

    Do While hWnd <> IntPtr.Zero
      If IsWindow(hWnd) Then
        If IsWindowVisible(hWnd) Then
          If GetParent(hWnd) = IntPtr.Zero Then
            length = GetWindowTextLength(hWnd)
            If length > 0 Then
              ' The buffer is one character longer than the reported length so the terminating
              ' null fits; the text is then cut at the first null.
              caption = New String(ControlChars.NullChar, length + 1)
              GetWindowText(hWnd, caption, length + 1)

              caption = caption.Substring(0, caption.IndexOf(ControlChars.NullChar))

              ' Windows whose caption is any of these three strings are left out of the result.
              If caption <> "Input Panel" AndAlso caption <> "SipWndClass" AndAlso caption <> "MS_SIPBUTTON" Then
                win = New Window
                win.Handle = hWnd
                win.Text = caption
                al.Add(win)
              End If
            End If
          End If
        End If
      End If

      hWnd = GetWindow(hWnd, 2)
    Loop

    ' ToArray always yields an array, empty when nothing matched, never Nothing.
    Retval = DirectCast(al.ToArray(GetType(Window)), Window())

    Return Retval
  End Function

  ''' <summary>
  ''' Brings the window to the front; the result of SetForegroundWindow is ignored.
  ''' </summary>
  Public Shared Sub ActivateWindow(ByVal hWnd As IntPtr)
    SetForegroundWindow(hWnd)
  End Sub

  ''' <summary>
  ''' Sends message 16 through SendMessage, which waits until the target window has handled it, so a
  ''' window that does not respond blocks the caller.
  ''' </summary>
  Public Shared Sub CloseWindow(ByVal hWnd As IntPtr)
    Dim msg As UInteger = 16
    SendMessage(hWnd, msg, 0, 0)
  End Sub

  ''' <summary>
  ''' Calls SHCloseApps with Integer.MaxValue as its only argument and discards the result.
  ''' </summary>
  Public Shared Sub CloseApps()
    SHCloseApps(Integer.MaxValue)
  End Sub


  Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    Return True
  End Function

  Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Return 0
  End Function

  Private Shared Function SHCloseApps(ByVal exceptWnd As Integer) As Integer
    Return 0
  End Function

  Private Shared Function GetWindow(ByVal hWnd As IntPtr, ByVal uCmd As UInteger) As IntPtr
    Return IntPtr.Zero
  End Function

  Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As String, ByVal nMaxCount As Integer) As Integer
    Return 0
  End Function

  Private Shared Function GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
    Return 0
  End Function

  Private Shared Function GetParent(ByVal hWnd As IntPtr) As IntPtr
    Return IntPtr.Zero
  End Function

  Private Shared Function GetActiveWindow() As IntPtr
    Return IntPtr.Zero
  End Function

  Private Shared Function IsWindow(ByVal hWnd As IntPtr) As Boolean
    Return False
  End Function

  Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    Return False
  End Function
End Class

End Namespace
