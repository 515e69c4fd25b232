Imports System.Xml
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Module ModulePassword

    'パスワード画面で入力されたパスワード
    Public FilePassword As String

    'Docに読み込み済みのファイル名
    Public LoadedPath As String

    ' ボタンが押された
    Public PassFormOK As Boolean

    ' XMLドキュメント
    Public Doc As XmlDocument = New XmlDocument()
    Public ToolPicture(10, 1) As String
    Public ToolVideo As String
    Public ToolSound As String
    Public ToolLongSentence As String
    Public ToolExplain As String
    Public LongSentenceFont As Font = New Font("MS UI Gothic", 15.75, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
    Public QuestionFont As Font = New Font("MS UI Gothic", 15.75, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))

    Public TimeOut As Boolean
    Public Time10 As Integer
    Public PassCancel As Boolean

    Public Function DecryptFile(ByVal sInputFilename As String, _
    ByVal sKey As String) As String

        Dim DES As New DESCryptoServiceProvider()

        DES.Key = ASCIIEncoding.ASCII.GetBytes(sKey)
        DES.IV = ASCIIEncoding.ASCII.GetBytes(sKey)

        ' Create a FileStream for the encrypted file
        Dim fileStreamInput As New FileStream(sInputFilename, _
        FileMode.Open, FileAccess.Read)

        ' Create a DES decryptor from the DES instance.
        Dim desdencrypt As ICryptoTransform = _
        DES.CreateDecryptor()

        ' Create crypto stream set to read and do a 
        ' DES decryption transform on incoming bytes.
        Dim cryptostreamDecr As New CryptoStream(fileStreamInput, _
        desdencrypt, _
        CryptoStreamMode.Read)

        ' Read the contents of the crypto stream.
        Dim fileReadDecrypted As New StreamReader( _
        cryptostreamDecr)

        ' do stream read
        DecryptFile = fileReadDecrypted.ReadToEnd
    End Function

End Module
