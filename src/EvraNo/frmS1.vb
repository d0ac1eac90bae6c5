Imports System.IO

Namespace EvraNo
Public Class frmS1
  ''' <summary>
  ''' Mode switch set by the caller before the form loads: the capture mode that
  ''' DrillingHelpers.PromptForSignature passes ("Customer") saves the drawing when the form
  ''' closes, the display mode that ShowSignatureForm passes ("EvraNo") only shows a stored
  ''' signature, and any other value does neither.
  ''' </summary>
  Public strFormFunction As String
  ''' <summary>
  ''' Signature as Base64 PNG text, or the literal "Empty" when there is no drawing; read on load in
  ''' "EvraNo" mode and overwritten by SaveSignature when a customer closes the form.
  ''' </summary>
  Public strBase64SignatureString As String

  Dim strPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
  ''' <summary>
  ''' Temporary PNG beside the executable, used to round-trip images through the file system; each
  ''' use deletes it afterwards.
  ''' </summary>
  Dim FILE_NAME As String = System.IO.Path.Combine(strPath, "Handtekening.png")


  ''' <summary>
  ''' Set only by the cancel menu item, so Closing skips saving a cancelled signature.
  ''' </summary>
  Dim blnFormClosedInProces As Boolean = False

#Const SignaturePanel = 1
#If SignaturePanel = 1 Then
  ' handtekeningen
  Private mousePos As Point? = Nothing
  ''' <summary>
  ''' Strokes are drawn in blue, 2 pixels wide; mousePos holds the last touch point and is Nothing
  ''' while the stylus is up.
  ''' </summary>
  Private pen As New Pen(Color.Blue, 2)
#End If

#Region "Main form"

  Private Sub frmS1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    [Shared].SharedState.blnSignatureStarted = False
    ' The path is rebuilt with the platform's own directory separator, because the image calls
    ' below hand it to the native image library as it is.
    FILE_NAME = System.IO.Path.Combine(strPath, "Handtekening.png")

   
    If strFormFunction = Global.Resources.StringDecoder.GetString(1261223877) Then
      ' Valid
    ElseIf strFormFunction = Global.Resources.CharTable.Decrypt(1261223700) Then
      ' Signature
      LoadSignatureInPictureBox()
      ' End Signature
    Else
    End If

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    Menu = MainMenu1
  End Sub

  Private Sub frmS1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    If strFormFunction = Global.Resources.StringDecoder.GetString(1261223877) Then
      If Not blnFormClosedInProces Then
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        SaveSignature()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
      End If
    ElseIf strFormFunction = Global.Resources.CharTable.Decrypt(1261223700) Then
      ' nothing
    Else
    End If
  End Sub


  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    blnFormClosedInProces = True
    Me.Close()
  End Sub


  Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHerstel.Click
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    [Shared].SharedState.blnSignatureStarted = False
    Dim oldImage As Image = PictureBox1.Image
    PictureBox1.Image = Nothing
    If oldImage IsNot Nothing Then oldImage.Dispose()
    PictureBox1.BackColor = Color.Empty
    PictureBox1.Invalidate()
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
  End Sub

#End Region

#Region "Signature"

  Private Sub LoadSignatureInPictureBox()
    cmdCancel.Text = "Close"
    ' In display mode both menu items are relabelled and disabled.
    cmdCancel.Enabled = False
    cmdHerstel.Text = "Clear"
    cmdHerstel.Enabled = False
    ' The "Empty" sentinel means nothing was stored, so the box stays blank.
    If strBase64SignatureString <> "Empty" Then
      ' convert base 64 string to image
      Dim imgBytes() As Byte
      imgBytes = Convert.FromBase64String(strBase64SignatureString)

      Using ms As New MemoryStream(imgBytes)
        Using jpeg As New Bitmap(ms)
          jpeg.Save(FILE_NAME, System.Drawing.Imaging.ImageFormat.Png)
          B2B6Data.FileSetAttibuteHidden(FILE_NAME)
        End Using
      End Using
      ' The image is reloaded from the temporary file before that file is deleted.
      Using fileBmp As New Bitmap(FILE_NAME)
        Dim copyBmp As New Bitmap(fileBmp.Width, fileBmp.Height)
        Using g As Graphics = Graphics.FromImage(copyBmp)
          g.DrawImage(fileBmp, 0, 0)
        End Using
        PictureBox1.Image() = copyBmp
      End Using
      B2B6Data.FileDelete(FILE_NAME)
    End If
  End Sub

  Private Sub SaveSignature()
    Dim img As Image = PictureBox1.Image
    If img Is Nothing Then
      ' No strokes were drawn since load or clear, so the sentinel is stored instead of an image.
      strBase64SignatureString = "Empty"
    Else
      ' Save image to file
      img.Save(FILE_NAME, System.Drawing.Imaging.ImageFormat.Png)
      B2B6Data.FileSetAttibuteHidden(FILE_NAME)

      ' The saved file is reopened and re-encoded as PNG into memory, so the Base64 text holds the
      ' PNG bytes.
      Using Stream As New MemoryStream()
        ' Convert to base64string
        Using bmp As New Bitmap(FILE_NAME)
          bmp.Save(Stream, System.Drawing.Imaging.ImageFormat.Png)
          strBase64SignatureString = Convert.ToBase64String(Stream.ToArray())
        End Using
      End Using
      ' Cleanup
      B2B6Data.FileDelete(FILE_NAME)
    End If
  End Sub

#End Region

#Region "De Teken oppervlakte"

  Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
    ' Calling MouseMove with the same point draws a zero-length line, which creates the white
    ' canvas on the first tap.
    mousePos = New Point(e.X, e.Y)
    PictureBox1_MouseMove(sender, e)
    [Shared].SharedState.blnSignatureStarted = True
  End Sub

  Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
    mousePos = Nothing
  End Sub

  Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
    If mousePos.HasValue Then
      ' The canvas is created lazily at the box's own size, 232 by 152 as designed, and cleared to
      ' white.
      If PictureBox1.Image Is Nothing Then
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Using g As Graphics = DirectCast(Graphics.FromImage(bmp), Graphics)
          g.Clear(Color.White)
        End Using
        PictureBox1.Image = bmp
      End If
      Using g As Graphics = Graphics.FromImage(PictureBox1.Image)
        g.DrawLine(pen, mousePos.Value.X, mousePos.Value.Y, e.X, e.Y)
      End Using
      PictureBox1.Invalidate()
      ' Each move starts the next segment at this point, so the segments join into one stroke.
      mousePos = New Point(e.X, e.Y)
    End If
  End Sub

#End Region

End Class
End Namespace
