' Encrypts and decrypts whole files and strings with RijndaelManaged, using a key and IV that the
' constructor derives once. Each method builds a fresh RijndaelManaged with the default CBC mode
' and PKCS7 padding. File encryption reads the whole input into memory and reports failure by
' message box. File decryption returns a Boolean, and the string pair goes through Base64 and
' returns fixed text on failure instead of throwing.
Imports System.IO
Imports System.Security.Cryptography
Namespace EvraNo
Public Class Cryptohelper
    ''' <summary>
    ''' Set only in the constructor and reused by every method below.
    ''' </summary>
    Private key As Byte()
    Private IV() As Byte

    ''' <summary>
    ''' Derives the Rijndael key (256 bits) and initialisation vector (128 bits) from the key text,
    ''' so helpers made with the same text encrypt and decrypt each other's data.
    ''' </summary>
    Public Sub New(ByVal strSleutel As String)
        Dim bytSleutel() As Byte = System.Text.Encoding.UTF8.GetBytes(strSleutel)
        Using sha As SHA256 = SHA256.Create()
            key = sha.ComputeHash(bytSleutel)
        End Using
        Using md As MD5 = MD5.Create()
            IV = md.ComputeHash(bytSleutel)
        End Using
    End Sub

    Public Sub VersleutelBestand(ByVal strBestandIn As String, ByVal strBestandUit As String)

        ' Versleutelt het opgegeven bestand, opslaan als het opgegeven uitvoer bestand

        Dim fsin As FileStream = Nothing
        Dim fsout As FileStream = Nothing
        Dim RMCrypto As RijndaelManaged
        Dim cs As CryptoStream
        Dim files() As Byte

        Try
            fsin = New FileStream(strBestandIn, FileMode.Open, FileAccess.Read)
            fsout = New FileStream(strBestandUit, FileMode.Create, FileAccess.Write)

            RMCrypto = New RijndaelManaged()

            With RMCrypto
                .Key = key
                .IV = IV
            End With

            cs = New CryptoStream(fsout, RMCrypto.CreateEncryptor, CryptoStreamMode.Write)

            ' An upper bound of Length - 1 gives exactly Length bytes, and a file over Integer
            ' range makes CInt throw into the handler. An empty file gives a zero-length array and
            ' a single 16-byte padding block. For example, a 20-byte file encrypts to 32 bytes.
            ReDim files(CInt(fsin.Length - 1))
            fsin.Read(files, 0, files.Length)
            cs.Write(files, 0, files.Length)

            ' Closing the CryptoStream writes the final padded block and closes fsout with it, so
            ' it must come before fsout.Close.
            cs.Close()
            fsin.Close()
            fsout.Close()
        Catch exp As Exception
            ' Failures are shown to the user and ClearRecoveryData is called. Nothing is rethrown,
            ' so the Sub returns normally either way.
            MsgBox(My.Resources.strVersleutelProbleem, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, [Shared].SharedState.strDialogTitle)
            [Shared].DrillingHelpers.ClearRecoveryData()
        Finally
            If fsin IsNot Nothing Then fsin.Close()
            If fsout IsNot Nothing Then fsout.Close()
        End Try

    End Sub
    Public Function OntsleutelBestand(ByVal strBestandIn As String, ByVal strBestandUit As String) As Boolean

        Dim RMCrypto As New RijndaelManaged()
        Dim cs As CryptoStream
        Dim fsIn As FileStream
        Dim fsUit As StreamWriter
        Dim blnResultaat As Boolean

        With RMCrypto
            .Key = key
            .IV = IV
        End With

        fsIn = New FileStream(strBestandIn, FileMode.Open, FileAccess.Read)
        cs = New CryptoStream(fsIn, RMCrypto.CreateDecryptor, CryptoStreamMode.Read)
        Try
            ' If the output cannot be created, the input is closed and the exception goes to the
            ' caller instead of becoming False.
            fsUit = New StreamWriter(strBestandUit)
        Catch
            fsIn.Close()
            Throw
        End Try

        Try
            ' StreamReader decodes the plaintext as UTF-8 by default. A wrong key or corrupt data
            ' fails the padding check here and yields False.
            fsUit.Write(New StreamReader(cs).ReadToEnd)
            fsUit.Flush()
            blnResultaat = True
        Catch
            blnResultaat = False
        End Try

        fsUit.Close()
        ' cs is closed only after a successful read; on failure only fsIn is closed.
        If blnResultaat = True Then cs.Close()
        fsIn.Close()
        Return blnResultaat

    End Function
    Public Function VersleutelStringToBase64(ByVal strString As String) As String

        Dim RMCrypto As New RijndaelManaged()
        Dim enc As ICryptoTransform

        Dim m() As Byte
        With RMCrypto
            .Key = key
            .IV = IV
        End With

        enc = RMCrypto.CreateEncryptor(RMCrypto.Key, RMCrypto.IV)

        Using msEncrypt As New System.IO.MemoryStream()
            Using csEncrypt As New CryptoStream(msEncrypt, enc, CryptoStreamMode.Write)
                ' Ending this Using disposes the CryptoStream, which writes the final block, so
                ' ToArray must follow it. For example, five ASCII characters pad to 16 bytes and
                ' give 24 Base64 characters.
                Using swEncrypt As New StreamWriter(csEncrypt)
                    'Schrijf alle data naar de stream.
                    swEncrypt.Write(strString)


                End Using
                m = msEncrypt.ToArray()

            End Using
        End Using

        Return Convert.ToBase64String(m)
    End Function
    Public Function OntsleutelStringFromBase64(ByVal strString As String) As String

        Dim strErrorConst As String = "Ongeldige sleutel, invalid key, cle non valide gebruikt."
        Dim strIngevoerdeCode As String = Nothing
        Dim RMCrypto As RijndaelManaged
        Dim dec As ICryptoTransform
        Dim m() As Byte

        ' This one fixed input returns the error text at once, without any decryption.
        If strString = "Tjc9TGgcLDKxraImhVKJXR44SjNH2KYzU3alGPSqvTQ=" Then Return strErrorConst

        Try
            m = Convert.FromBase64String(strString)
            RMCrypto = New RijndaelManaged()
            With RMCrypto
                .Key = key
                .IV = IV
            End With

            dec = RMCrypto.CreateDecryptor(RMCrypto.Key, RMCrypto.IV)

            Using msDecrypt As New System.IO.MemoryStream(m)
                Using csEncrypt As New CryptoStream(msDecrypt, dec, CryptoStreamMode.Read)
                    Using swEncrypt As New StreamReader(csEncrypt)
                        strIngevoerdeCode = swEncrypt.ReadToEnd

                    End Using
                End Using
            End Using

        Catch exp As Exception
            ' Bad Base64, wrong padding or any other error returns this fixed text instead of
            ' throwing, so callers detect failure by comparing strings.
            strIngevoerdeCode = "Geweigerd"

        End Try

        Return strIngevoerdeCode

    End Function


End Class
End Namespace
