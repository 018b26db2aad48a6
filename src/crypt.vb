Option Explicit On
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Public Class crypt
    Private Way, pfname, efname, pword As String

'Cryptography class.  shows unmistakable lack of knowledge of
'cryptography on my part.... sloppy :)....
Public Sub New(ByVal WhichWay As String)
        Way = WhichWay
    End Sub
    WriteOnly Property password() As String
        Set(ByVal Value As String)
            pword = Value
        End Set
    End Property
    WriteOnly Property filetoopen() As String
        Set(ByVal Value As String)
            pfname = Value
        End Set
    End Property
    WriteOnly Property filetosave() As String
        Set(ByVal Value As String)
            efname = Value
        End Set
    End Property

    Public Function cryptIt()

        If efname = "" Or pfname = "" Or pword = "" Then
            MsgBox("You must set the password, filetoopen, and filetosave properties of this encrypt object before using the CryptIt method.")
            Return "error"
        End If

            Dim Key(7) As Byte      'DESCryptoServiceProvider.CreateEncryptor method requires 64-bit key (Byte(7)) and IV (Byte (7))
            Dim key2 As make_key = New make_key(pword)
            Key = key2.MakeKey()
Dim IV() As Byte = {&H22, &HD1, &H11, &HA8, &H82, &H62, &HDA, &H36}
            Dim bufsize As Integer = 4096 'we'll read the file 4096 bytes at a time
            Dim buffer(bufsize) As Byte             'buffer to hold the stuff read from or being passed to the stream we will be using for encryption
            Dim count, filesize As Long
            Dim bytesRead As Integer
            count = 0 'bytes processed so far
            Dim inFile As FileStream = New FileStream(pfname, FileMode.Open, FileAccess.Read)  'open "plaintext" file for encryption
            Dim outFile As FileStream = New FileStream(efname, FileMode.OpenOrCreate, FileAccess.Write)  'open destination file for "ciphertext" file
            outFile.SetLength(0) 'clear whatever was in the destination file
            filesize = inFile.Length
            Try
                Dim crsp As New DESCryptoServiceProvider
                If Way = "encrypt" Then
                    Dim encStream As CryptoStream = New CryptoStream(outFile, crsp.CreateEncryptor(Key, IV), CryptoStreamMode.Write)
                    Do While count < filesize
                        bytesRead = inFile.Read(buffer, 0, bufsize) 'read till the end of the file and
                        encStream.Write(buffer, 0, bytesRead)       'write the from the file to the stream 
                        count = Convert.ToInt32(count + (bytesRead / crsp.BlockSize) * crsp.BlockSize)  'increment the counter
                    Loop
                    encStream.Close()    'close off the work then
                    inFile.Close()
                    outFile.Close()
                Else '(way = decrypt)
                    Dim decStream As CryptoStream = New CryptoStream(outFile, crsp.CreateDecryptor(Key, IV), CryptoStreamMode.Write)
                    Do While count < filesize
                        bytesRead = inFile.Read(buffer, 0, bufsize) 'read till the end of the file and
                        decStream.Write(buffer, 0, bytesRead)       'write the from the file to the stream 

                        count = Convert.ToInt32(count + (bytesRead / crsp.BlockSize) * crsp.BlockSize)  'increment the counter
                    Loop
                    decStream.Close()    'close off the work then
                    inFile.Close()
                    outFile.Close()
                End If
            Catch ex As Exception
                MsgBox(ex.Message & "Perhaps you're using a bad password?")
                ' Release both files and remove the unfinished output, so no locked or partial
                ' file is left behind.
                inFile.Close()
                outFile.Close()
                File.Delete(efname)
            End Try

    End Function
End Class
Public Class make_key
    Dim kpassword As String 'original password 
    Public ReadOnly HashedKey(7) As Byte

Public Sub New(ByVal TheirPassword As String)
        kpassword = TheirPassword
    End Sub

    Public Function MakeKey()
        Dim Bytes(Math.Max(7, kpassword.Length - 1)) As Byte
        Dim HashedBytes As Byte()
        Dim RawTextEncoder As New ASCIIEncoding
        Dim startIndex As Integer = 0
        RawTextEncoder.GetBytes(kpassword, startIndex, kpassword.Length, Bytes, startIndex)
        Dim ComputeHash As New SHA1CryptoServiceProvider
        HashedBytes = ComputeHash.ComputeHash(Bytes) 'first computation of hash
        For startIndex = 0 To 7 'the first 8 bytes of the hash make the 64-bit key
            HashedKey(startIndex) = HashedBytes(startIndex)
        Next
        Return HashedKey

    End Function
    Public Function Create()
        Dim Bytes(7) As Byte
        Dim RawTextEncoder As New ASCIIEncoding
        Dim startIndex As Integer = 0
        RawTextEncoder.GetBytes(kpassword, startIndex, kpassword.Length, Bytes, startIndex)
        Dim ComputeHash As New SHA1CryptoServiceProvider
        Dim strSalt(7) As Byte
        ComputeHash.ComputeHash(Bytes)
        Return strSalt
    End Function
End Class
