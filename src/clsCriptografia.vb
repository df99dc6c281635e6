Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class clsCriptografia
  Public aChave() As Byte ' chave secreta

  '' Vetor de Inicialização usado no processo de criptografia
  Dim Vector() As Byte = {&H12, &H44, &H16, &HEE, &H88, &H15, &HDD, &H41}
  Private Shared _salt As Byte() = Encoding.ASCII.GetBytes("SALT_PLACEHOLDER")

  Sub New()
    ' controle para tamanho da Chave 8 bytes
    ReDim aChave(7)
  End Sub

  Public Shared Function Criptografa(ByVal strSource As String) As String

    ' Create a UnicodeEncoder to convert between byte array and string.
    Dim ByteConverter As New UnicodeEncoding()

    ' Create byte array of password.
    Dim dataToHash() As Byte = ByteConverter.GetBytes(strSource)

    ' Compute the hash value from the source.
    Dim tmp As New SHA1CryptoServiceProvider
    Dim hash As Byte() = tmp.ComputeHash(dataToHash)

    ' And convert it to String format for return
    Return Convert.ToBase64String(hash)

  End Function

  Public Shared Function Compara(ByVal Hash1, ByVal Hash2) As Boolean

    ' Create a UnicodeEncoder to convert between byte array and string.
    Dim ByteConverter As New UnicodeEncoding()

    Dim i As Integer
    Dim dataHash1() As Byte = ByteConverter.GetBytes(Hash1)
    Dim dataHash2() As Byte = ByteConverter.GetBytes(Hash2)
    If dataHash1.Length <> dataHash2.Length Then Return False

    For i = 0 To dataHash1.Length - 1
      If dataHash1(i) <> dataHash2(i) Then
        Return False
      End If
    Next i

    Return True

  End Function

  Public Function CriptografaArquivo(ByVal ArquivoOrigem As String, ByVal ArquivoDestino As String) As Boolean
    Try
      Dim bufferCriptografado(4096) As Byte
      Dim totalBytes As Long = 0
      Dim bytesLidos As Integer

      ' criptografando arquivos
      ' stream que cria um novo arquivo criptografado.
      Using streamArquivoAberto As New FileStream(ArquivoOrigem, FileMode.Open, FileAccess.Read),
            streamArquivoCriptografado As New FileStream(ArquivoDestino, FileMode.OpenOrCreate, FileAccess.Write)

        streamArquivoCriptografado.SetLength(0)
        Dim tamanhoBytes As Long
        tamanhoBytes = streamArquivoAberto.Length
        Dim algoritimoDesCripto As DESCryptoServiceProvider
        algoritimoDesCripto = New DESCryptoServiceProvider

        'Cria uma criptsteam com acesso de gravação no arquivo destino.
        Dim criptoStream As New CryptoStream(streamArquivoCriptografado, algoritimoDesCripto.CreateEncryptor(aChave, Vector), CryptoStreamMode.Write)

        Do While totalBytes < tamanhoBytes
          bytesLidos = streamArquivoAberto.Read(bufferCriptografado, 0, 4096)
          criptoStream.Write(bufferCriptografado, 0, bytesLidos)
          totalBytes = Convert.ToInt32(totalBytes + bytesLidos / algoritimoDesCripto.BlockSize * algoritimoDesCripto.BlockSize)
        Loop
        criptoStream.Close()
      End Using

      Return True

    Catch ex As Exception
      MsgBox(ex.Message)
      Return False
    End Try
  End Function

  Public Function DescriptografaArquivo(ByVal ArquivoOrigem As String, ByVal ArquivoDestino As String) As Boolean
    ' arquivo de destino sempre sera txt

    Dim totalBytes As Long = 0
    Dim bytesLidos As Integer

    Try
      ' DesCriptografando o arquivos
      Dim bufferCrip(4096) As Byte
      ' descriptográfica o arquivo gerado
      Using streamArquivoCrip As New FileStream(ArquivoOrigem, FileMode.Open, FileAccess.Read),
            streamArquivoOriginal As New FileStream(ArquivoDestino, FileMode.OpenOrCreate, FileAccess.Write)
        streamArquivoOriginal.SetLength(0)
        Dim tamanhoBytes As Long
        tamanhoBytes = streamArquivoCrip.Length

        Dim algoritmoCriptoDecryptSimetrico As DESCryptoServiceProvider
        algoritmoCriptoDecryptSimetrico = New DESCryptoServiceProvider


        Dim streamCripto As New CryptoStream(streamArquivoOriginal, algoritmoCriptoDecryptSimetrico.CreateDecryptor(aChave, Vector), CryptoStreamMode.Write)

        Do While totalBytes < tamanhoBytes
          bytesLidos = streamArquivoCrip.Read(bufferCrip, 0, 4096)
          streamCripto.Write(bufferCrip, 0, bytesLidos)
          totalBytes = Convert.ToInt32(totalBytes + bytesLidos / algoritmoCriptoDecryptSimetrico.BlockSize * algoritmoCriptoDecryptSimetrico.BlockSize)
          Console.WriteLine("Processed {0} bytes, {1} bytes total", bytesLidos, totalBytes)
        Loop

        streamCripto.Close()
      End Using

      Return True

    Catch ex As Exception
      MsgBox(ex.Message & ControlChars.Cr & "Verifique se esta usando a senha correta.")
      Return False
    End Try

  End Function

  Public Function criaChave(ByVal strKey As String) As Boolean
    ' chave com 8 bytes
    Dim chave(7) As Byte
    Dim dataBytes As New ASCIIEncoding
    Dim lastindex As Integer = 0
    dataBytes.GetBytes(strKey, lastindex, Math.Min(strKey.Length, 8), chave, lastindex)
    Dim csp_FromKey_SHA1 As New SHA1CryptoServiceProvider
    Dim csp_FromKey As Byte() = csp_FromKey_SHA1.ComputeHash(chave)

    lastindex = 0
    Do
      aChave(lastindex) = csp_FromKey(lastindex)
      lastindex += 1
    Loop While lastindex <= 7
    Return True
  End Function

  Public Shared Function CriptografaString(ByVal plainText As String, _
sharedSecret As String) As String
    If String.IsNullOrEmpty(plainText) Then
      Throw New ArgumentNullException("plainText")
    End If
    If String.IsNullOrEmpty(sharedSecret) Then
      Throw New ArgumentNullException("sharedSecret")
    End If

    Dim outStr As String = Nothing
    Dim aesAlg As RijndaelManaged = Nothing

    Try
      Dim key As New Rfc2898DeriveBytes(sharedSecret, _salt)
      aesAlg = New RijndaelManaged()
      aesAlg.Key = key.GetBytes(CInt(aesAlg.KeySize / 8))

      ' Create an encryptor to perform the stream transform.
      Dim encryptor As ICryptoTransform = _
       aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)
      Using msEncrypt As New System.IO.MemoryStream()
        ' prepend the IV
        msEncrypt.Write(BitConverter.GetBytes(aesAlg.IV.Length), 0, 4)
        msEncrypt.Write(aesAlg.IV, 0, aesAlg.IV.Length)

        Using csEncrypt As New CryptoStream(msEncrypt, _
          encryptor, CryptoStreamMode.Write)
          Using swEncrypt As New StreamWriter(csEncrypt)

            'Write all data to the stream.
            swEncrypt.Write(plainText)
          End Using
        End Using
        outStr = Convert.ToBase64String(msEncrypt.ToArray())
      End Using
    Finally
      ' Clear the RijndaelManaged object.
      If aesAlg IsNot Nothing Then
        aesAlg.Clear()
      End If
    End Try

    ' Return the encrypted bytes from the memory stream.
    Return outStr

  End Function

  Public Shared Function DescriptografaString(ByVal cipherText As String, _
    sharedSecret As String) As String
    If String.IsNullOrEmpty(cipherText) Then
      Throw New ArgumentNullException("cipherText")
    End If
    If String.IsNullOrEmpty(sharedSecret) Then
      Throw New ArgumentNullException("sharedSecret")
    End If

    ' Declare the RijndaelManaged object
    ' used to decrypt the data.
    Dim aesAlg As RijndaelManaged = Nothing

    ' Declare the string used to hold
    ' the decrypted text.
    Dim plaintext As String = Nothing

    Try
      ' generate the key from the shared secret and the salt
      Dim key As New Rfc2898DeriveBytes(sharedSecret, _salt)

      ' Create the streams used for decryption.
      Dim bytes As Byte() = Convert.FromBase64String(cipherText)
      Using msDecrypt As New MemoryStream(bytes)
        ' Create a RijndaelManaged object
        ' with the specified key and IV.
        aesAlg = New RijndaelManaged()
        aesAlg.Key = key.GetBytes(CInt(aesAlg.KeySize / 8))

        aesAlg.IV = ReadByteArray(msDecrypt)
        ' Create a decrytor to perform the stream transform.
        Dim decryptor As ICryptoTransform = _
          aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
        Using csDecrypt As New CryptoStream(msDecrypt, _
         decryptor, CryptoStreamMode.Read)
          Using srDecrypt As New StreamReader(csDecrypt)

            ' Read the decrypted bytes from the decrypting stream
            ' and place them in a string.
            plaintext = srDecrypt.ReadToEnd()
          End Using
        End Using
      End Using
    Finally
      ' Clear the RijndaelManaged object.
      If aesAlg IsNot Nothing Then
        aesAlg.Clear()
      End If
    End Try

    Return plaintext
  End Function

  Private Shared Function ReadByteArray(s As Stream) As Byte()
    Dim rawLength() As Byte = New Byte(3) {}
    If s.Read(rawLength, 0, rawLength.Length) <> rawLength.Length Then
      Throw New SystemException("Stream did not contain properly formatted byte array")
    End If

    Dim buffer() As Byte = New Byte(BitConverter.ToInt32(rawLength, 0) - 1) {}
    If s.Read(buffer, 0, buffer.Length) <> buffer.Length Then
      Throw New SystemException("Did not read byte array properly")
    End If

    Return buffer
  End Function

  Public Shared Function MD5Hash(ByVal theInput As String) As String
    ' Convert to byte array codigo como melhor para uso do memcache
    Using hashType As MD5 = MD5.Create()
      Dim hash As Byte() = hashType.ComputeHash(System.Text.Encoding.UTF8.GetBytes(theInput))

      ' Create builder
      Dim sb As New Text.StringBuilder

      ' Loop through each byte
      For i As Integer = 0 To hash.Length - 1
        ' Create hex values
        sb.Append(hash(i).ToString("X2"))
      Next

      ' Output
      MD5Hash = sb.ToString
    End Using
  End Function

End Class
