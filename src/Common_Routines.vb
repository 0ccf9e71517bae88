Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Math
Imports System.Random
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.NetworkInformation  'Needed to get the mAC address
Imports System.IO

Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Module Common_Routines

 Public sProductID As String
 Public bDisplayVacantApartments As Boolean
 Public bDisplayOccupiedApartments As Boolean
 Public bDisplayExpiredTenancy As Boolean
 Public iDaysToExpiry As Integer
 Public bDisplayRunningTenancy As Boolean

 Public bDisplayOutstandingPropertyMaintenance As Boolean
 Public bDisplayCompletedPropertyMaintenance As Boolean

 Public bDisplayOutstandingApartmentMaintenance As Boolean
 Public bDisplayCompletedApartmentMaintenance As Boolean

 Public bActivated As Boolean

 Public DataBaseConnector As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;data source=" & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\OgaLandLord.accdb")   'Needed to connect to the database
 Public iSelectedModuleID As Integer = 00

#Region "Product Key Generator"
 Public CharCode1 As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
 Public CharCode2 As String = "ALN9QFXPWMI57H1BJGETS4YVZ82KDRC3U6ALN9QFXPWMI5"

 Public CharCode3 As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"  'Character code for product key
 Public CharCode4 As String = "uAjLobNf9QtFwXiPnWsMI5a7Hr1BcJvGpExTS4dkYVqlZ8e2KyDgRzC3hUm6O0"  'Character code for product key

 Class TripleDES
  ' Define the triple des provider, Set me up with byte input
  ' In .NET Encryption is performed on byte arrays, so all our
  ' Encryption routines will take in bytes. In this case we need a
  ' BCD array of plain text, which is our byte array.

  Private key() As Byte = Encoding.ASCII.GetBytes("KEY_PLACEHOLDER_24_BYTES")

  Private iv() As Byte = Encoding.ASCII.GetBytes("IVHOLDER")

  Public Function Encrypt(ByVal plainText As String) As Byte()
   ' Convert the plain string to a byte array 
   Dim InputByteArray() As Byte = (New UTF8Encoding).GetBytes(plainText)
   ' Instantiate a new Triple DES Security Service Provider
   Dim tdesProvider As New TripleDESCryptoServiceProvider
   ' Create the Encryptor and the Stream which will do the actual encryption
   Dim ct As ICryptoTransform = tdesProvider.CreateEncryptor(key, iv)
   Dim MemStream As New MemoryStream
   Dim EncryptStream As New CryptoStream(MemStream, ct, CryptoStreamMode.Write)
   ' Write the encrypted bytes to the memory stream
   EncryptStream.Write(InputByteArray, 0, InputByteArray.Length)
   ' Always call FlushFinalBock to complete the encryption process
   EncryptStream.FlushFinalBlock()
   ' Always rewind the stream to position 0
   MemStream.Position = 0
   ' Read the bytes in the stream into a new array for return
   Dim ReturnArray(CType(MemStream.Length - 1, Integer)) As Byte
   MemStream.Read(ReturnArray, 0, CType(MemStream.Length, Integer))
   ' Close our CryptoStream
   EncryptStream.Close()

   Return ReturnArray
  End Function

  Public Function Decrypt(ByVal inputInBytes() As Byte) As String
   ' Instantiate a new Triple DES Security Service Provider

   Dim utf8 As New UTF8Encoding
   Dim tdesProvider As New TripleDESCryptoServiceProvider
   ' Create the Decryptor and the Stream which will do the actual decryption
   Dim ct As ICryptoTransform = tdesProvider.CreateDecryptor(key, iv)
   Dim MemStream As New MemoryStream
   Dim DecryptStream As New CryptoStream(MemStream, ct, CryptoStreamMode.Write)
   ' Write the encrypted bytes to the memory stream
   DecryptStream.Write(inputInBytes, 0, inputInBytes.Length)
   ' Always call FlushFinalBock to complete the decryption process
   DecryptStream.FlushFinalBlock()
   ' Always rewind the stream to position 0
   MemStream.Position = 0
   ' Read the bytes in the stream into a new array for return
   Dim ReturnArray(CType(MemStream.Length - 1, Integer)) As Byte
   MemStream.Read(ReturnArray, 0, CType(MemStream.Length, Integer))
   ' Close our CryptoStream
   DecryptStream.Close()
   ' Convert the array of bytes into a unicode string
   Dim myUTF8 As New UTF8Encoding

   Return myUTF8.GetString(ReturnArray)
  End Function
 End Class

#Region "Two way Encrypt - Decrypt Routines"

 Public Function CodeText(ByVal SText As String, ByVal Skey As String) As String
  'For Text Encrypt/Decrypt, Key should be ONE LETTER shorter than SText
  Dim CharC As Integer
  Dim StrC As Integer
  CodeText = ""
  Try
   For StrC = 1 To Len(SText)
    CharC = InStr(CharCode3, Mid(SText, StrC, 1)) + Val(Mid(Skey, StrC, 1))
    If CharC > Len(CharCode3) Then
     CharC = CharC - Len(CharCode3)
    End If
    CodeText = CodeText & Mid(CharCode4, CharC, 1)
   Next StrC
  Catch ex As Exception
   MsgBox(ex.ToString)
  End Try
 End Function

 Public Function DeCodeText(ByVal SText As String, ByVal Skey As String) As String
  'For Text Decrypt/Encrypt, Key should be ONE LETTER shorter than SText
  Dim CharC As Integer
  Dim StrC As Integer
  DeCodeText = ""
  Try
   For StrC = 1 To Len(SText)
    CharC = InStr(CharCode4, Mid(SText, StrC, 1)) - Val(Mid(Skey, StrC, 1))
    If CharC < 1 Then
     CharC = CharC + Len(CharCode4)
    End If
    DeCodeText = DeCodeText & Mid(CharCode3, CharC, 1)
   Next StrC
  Catch ex As Exception
   MsgBox(ex.ToString)
  End Try
 End Function

 ' Apostrophes in a rich text box's Rtf become spaces; an RTF escape such as \'e9 keeps its own.
 ' Working on the Rtf keeps the formatting that setting Text would drop.
 Public Function ReplaceApostrophesInRtf(ByVal Rtf As String) As String
  Return Regex.Replace(Rtf, "(?<!\\)'", " ")
 End Function

 Public Function IsStringValid(ByVal StrInput As String, ByVal StrValidCharacters As String) As Boolean
  Dim StrC As Integer
  Try
   For StrC = 1 To Len(StrInput)
    If InStr(StrValidCharacters, Mid(StrInput, StrC, 1)) = 0 Then
     Return False
    End If
   Next StrC
   Return True
  Catch ex As Exception
   IsStringValid = False
   MsgBox(ex.ToString)
  End Try
 End Function
 Public Function XORDecryption(ByVal CodeKey As String, ByVal DataIn As String) As String
  Dim intOut As Integer
  Dim intKey As Integer
  Dim LngC As Long
  XORDecryption = ""
  For LngC = 1 To Len(DataIn) / 2
   intOut = Val("&H" & Mid(DataIn, 2 * LngC - 1, 2))
   intKey = Asc(Mid(CodeKey, LngC Mod Len(CodeKey) + 1, 1))
   XORDecryption = XORDecryption & Chr(intOut Xor intKey)
  Next LngC
 End Function

 Public Function XOREncryption(ByVal CodeKey As String, ByVal DataIn As String) As String
  Dim intOut As Integer
  Dim intKey As Integer
  Dim LngC As Long
  Dim strTemp As String
  XOREncryption = ""
  For LngC = 1 To Len(DataIn)
   intOut = Asc(Mid(DataIn, LngC, 1))

   intKey = Asc(Mid(CodeKey, LngC Mod Len(CodeKey) + 1, 1))
   strTemp = Hex(intOut Xor intKey)

   If Len(strTemp) = 1 Then
    strTemp = "0" & strTemp
   End If
   XOREncryption = XOREncryption & strTemp
  Next LngC
 End Function
#End Region

#Region "Create Product ID"
 Public Function CreateProductID() As String
  Dim lPos As Integer
  Dim sDate As String = Format(Now(), "ddMMyyhhmmss")
  Dim sMAddress As String = GetMACAddress()
  Dim sPID As String = ""
  Try
   For lPos = 1 To 12 'Length of sMAddress
    sPID = sPID & Mid(sMAddress, lPos, 1) & Mid(sDate, lPos, 1)
   Next lPos
  Catch excep As Exception
   MsgBox(excep.ToString)
  End Try
  Return sPID
 End Function

 Public Function GetMACAddress() As String
  'Return the MAC Addres of the Network Interface card on the machine
  Try
   Dim nics() As NetworkInterface

   Dim adapter As NetworkInterface = Nothing

   Dim PhysicalAddress As String = ""

   nics = NetworkInterface.GetAllNetworkInterfaces()

   For Each adapter In nics
    'You've got your adapters, now compile the MAC address.
    PhysicalAddress = adapter.GetPhysicalAddress.ToString()
            'Make sure that the PA is 12 chars
            If Len(Trim(PhysicalAddress)) = 12 Then Exit For
   Next
   adapter = Nothing 'Clear the Network Interface object

   If UCase(Trim(PhysicalAddress)) = "" Then
    'Try this if the first option failed although this has never happened
    PhysicalAddress = "F6A3D4B1C5E2"
   End If
   Return UCase(Trim(PhysicalAddress))
  Catch excep As Exception
   MsgBox(excep.ToString)
         'Return "" if there is an error
   Return ""
  End Try
 End Function

 Public Function GetKey(ByVal sPID As String) As String
  Dim Pos As Integer
  Dim strReversed As String
  If sPID = "" Then Return ""
  strReversed = StrReverse(sPID)
  GetKey = ""
  Try
   For Pos = 1 To Len(strReversed) Step 2
    GetKey = GetKey & Mid(CharCode2, InStr(CharCode1, Mid(strReversed, Pos, 1)) + Val(Mid(strReversed, Pos + 1, 1)), 1)
   Next Pos
  Catch excep As Exception
   MsgBox(excep.ToString)
  End Try
 End Function

 Public Function GetDatefromProductID(ByVal ProdID As String) As DateTime
  'Convert ProductID to DateTime
  Try
   Dim Pos As Integer
   Dim strConvert As String
   ProdID = Trim(ProdID)
   strConvert = ""
   ' CONVERT TO NORMAL
   For Pos = 1 To Len(ProdID) Step 2
    strConvert = strConvert & Trim(Mid(ProdID, Pos + 1, 1))
    'Convert every other character starting with the second
   Next Pos
   Return CDate(Mid(strConvert, 1, 2) & "-" & MonthName(Mid(strConvert, 3, 2)) & "-" & Mid(strConvert, 5, 2) & " " & Mid(strConvert, 7, 2) & ":" & Mid(strConvert, 9, 2) & ":" & Mid(strConvert, 11, 2))

  Catch excep As Exception
   System.Windows.Forms.Cursor.Current = Cursors.Default
   MsgBox(excep.Message)
   Return CDate("01-Jan-2000")
  End Try
 End Function

#End Region

#End Region

End Module
