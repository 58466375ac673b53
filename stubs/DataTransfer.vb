' Stand-in for Transformation.DataTransfer, the vendor library that decrypts an exported
' schedule file (.tts) for frmImport. It is not available here, so this is a small replacement
' with its own documented scheme ("TTS1"):
'   key        = SHA-256 of the UTF-8 bytes of the key text (32 bytes, AES-256)
'   file bytes = ASCII "TTS1" (4 bytes) + IV (16 bytes, random) +
'                AES-256-CBC ciphertext, PKCS7 padding, of the plain file (the schedule XML)
' A test helper makes a .tts the same way: write "TTS1", a fresh 16-byte IV, then the
' AES-CBC/PKCS7 encryption of the XML bytes with that key and IV.
' A file not in this form (wrong header, too short, length not a whole number of blocks, bad
' padding, i.e. wrong key) throws a CryptographicException and the output file is not written.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.Transformation

    Public Class DataTransfer
        Private Shared ReadOnly Magic As Byte() = Encoding.ASCII.GetBytes("TTS1")
        Private Const IvLength As Integer = 16
        Private Const BlockLength As Integer = 16

        Public Sub New()
        End Sub

        ''' <summary>Decrypts inPath with the key text into outPath (created or overwritten).</summary>
        Public Sub DecryptFile(ByVal inPath As String, ByVal outPath As String, ByVal key As String)
            If inPath Is Nothing Then Throw New ArgumentNullException("inPath")
            If outPath Is Nothing Then Throw New ArgumentNullException("outPath")
            If key Is Nothing Then Throw New ArgumentNullException("key")

            Dim data As Byte() = File.ReadAllBytes(inPath)
            Dim bodyLength As Integer = data.Length - Magic.Length - IvLength
            If data.Length < Magic.Length + IvLength + BlockLength OrElse bodyLength Mod BlockLength <> 0 Then
                Throw New CryptographicException("The file is not an encrypted TripTotal file.")
            End If
            For i As Integer = 0 To Magic.Length - 1
                If data(i) <> Magic(i) Then
                    Throw New CryptographicException("The file is not an encrypted TripTotal file.")
                End If
            Next

            Dim iv(IvLength - 1) As Byte
            Array.Copy(data, Magic.Length, iv, 0, IvLength)
            Dim plain As Byte()
            Using sha As SHA256 = SHA256.Create()
                Using aes As Aes = Aes.Create()
                    aes.Mode = CipherMode.CBC
                    aes.Padding = PaddingMode.PKCS7
                    aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(key))
                    aes.IV = iv
                    Using dec As ICryptoTransform = aes.CreateDecryptor()
                        ' Throws CryptographicException on bad padding (wrong key or damaged file).
                        plain = dec.TransformFinalBlock(data, Magic.Length + IvLength, bodyLength)
                    End Using
                End Using
            End Using
            File.WriteAllBytes(outPath, plain)
        End Sub
    End Class

End Namespace
