' Keeps the form's settings in an XML file under the common application data folder and starts the
' form with them. On first run the folder is created and plaintext settings are written. The next
' step replaces them with a copy whose settings element is encrypted with an AES key, which is
' itself wrapped by a persisted RSA key. The load handler then decrypts that copy and reads back
' user name, password, WMI namespace and the login flag. The load handler's call order matters:
' the namespace default is set before the file is first written, and that file is converted before
' the settings are read.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml

Partial Public Class FrmMain
    Inherits Form

#Disable Warning BC2106
    ''' <summary>
    ''' In VB the bound is the highest index, so each of these arrays holds 36 elements, indices 0
    ''' to 35.
    ''' </summary>
    Dim err_status(35) As String
    Dim err_msg(35) As String
    Dim err_item(35) As String
    Dim lb1(40) As String
    Dim lb2(40) As String
    Dim lb3(40) As String
    Dim lb4(40) As String
    Dim lb5(40) As String
    Dim lb6(40) As String
    Dim lb7(40) As String
    Dim slist(50) As String
    Dim lslist(50) As String
    Public ipdb As New DataSet
    Dim seti(30) As String
    Public lidb As New DataSet
    Public setdb As New DataSet
    Dim Timeout = 5000
    Dim PacketSize = 32
    Dim diastatus(50)
    Dim diaConfigManagerErrorCode(50)
    Dim diaAvailability(50)
    Dim diaStatusInfo(50)
    Dim data As String = ""
#Enable Warning BC2106

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Writes settings only when the folder is missing, which is taken as a first run; on later
    ''' runs the folder exists and nothing is written.
    ''' </summary>
    Private Sub cpyfill()
        dpath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zenvetix PCD\"
        Dim di As New DirectoryInfo(dpath)
        If Not di.Exists Then
            isaut = "False"
            System.IO.Directory.CreateDirectory(dpath)
            cre1_xml()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cre1_xml()
        ' The indented output puts each value on its own line, and ld_settings relies on that when
        ' it splits the decrypted text on line breaks.
        Dim writer As New XmlTextWriter(dpath & "settings.xml", System.Text.Encoding.UTF8)
        writer.WriteStartDocument(True)
        writer.Formatting = Formatting.Indented
        writer.Indentation = 2
        writer.WriteStartElement("Root")
        crNode(uname, pw, wmprobe, isaut, writer)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
    End Sub


    ''' <summary>
    ''' Writes the values in the order usn, pw, wmi, det; ld_settings reads them back by position 1
    ''' to 4, so reordering here changes which field gets which value.
    ''' </summary>
    Private Sub crNode(p1 As String, p2 As String, p3 As String, p4 As String, writer As XmlTextWriter)
        writer.WriteStartElement("vmdmset")

        writer.WriteStartElement("usn")
        writer.WriteString(p1)
        writer.WriteEndElement()

        writer.WriteStartElement("pw")
        writer.WriteString(p2)
        writer.WriteEndElement()

        writer.WriteStartElement("wmi")
        writer.WriteString(p3)
        writer.WriteEndElement()

        writer.WriteStartElement("det")
        writer.WriteString(p4)
        writer.WriteEndElement()
        writer.WriteEndElement()
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Set before cpyfill so a first-run settings file stores this namespace as the default.
        wmprobe = "\root\cimv2"
        dpath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zenvetix PCD\"

        Call cpyfill()

        Call St_sizes()
        Call chck_dir()
        Call ld_custom()
        Call ld_settings()
        s_typ = 10
        lprobe = My.Computer.Name
        lbldn.Text = lprobe
        lblsystem.Text = lprobe
        prw = False

        ' Any value other than "True" or "False", such as Nothing after a failed settings load,
        ' calls neither method.
        If isaut = "True" Then login()
        If isaut = "False" Then update_interface()

        TextBox3.Text = wmprobe

    End Sub

    ''' <summary>
    ''' Converts a plaintext settings.xml into vsettings.xml and deletes the plaintext; when
    ''' settings.xml is absent nothing happens.
    ''' </summary>
    Private Sub chck_dir()
        Dim doc As XmlDocument
        If My.Computer.FileSystem.FileExists(dpath & "settings.xml") Then
            doc = New XmlDocument()
            Try
                doc.PreserveWhitespace = True
                ' If loading fails the document has no vmdmset element, so Encrypt throws
                ' XmlException and the plaintext file is left in place.
                doc.Load(dpath & "settings.xml")
            Catch ex As Exception
            End Try
            Dim cspParams As New CspParameters()
            ' A named container keeps the same RSA key pair between runs, so ld_settings can
            ' unwrap what is wrapped here.
            cspParams.KeyContainerName = "Zenvetix_pcdt"

            Dim rsaKey As New RSACryptoServiceProvider(cspParams)
            Encrypt(doc, "vmdmset", "EncryptedElement1", rsaKey, "rsaKey")
            doc.Save(dpath & "vsettings.xml")
            rsaKey.Clear()
            My.Computer.FileSystem.DeleteFile(dpath & "settings.xml")
        End If
    End Sub

    ''' <summary>
    ''' Encrypts the first element with the given tag name using a fresh AES session key. That key
    ''' is wrapped with the RSA key and tagged with KeyName, and the element is replaced by an
    ''' EncryptedData element.
    ''' </summary>
    Private Sub Encrypt(ByVal Doc As XmlDocument, ByVal EncryptionElement As String, ByVal EncryptionElementID As String, ByVal Alg As RSA, ByVal KeyName As String)
        If Doc Is Nothing Then Throw New ArgumentNullException("Doc")
        If EncryptionElement Is Nothing Then Throw New ArgumentNullException("EncryptionElement")
        If EncryptionElementID Is Nothing Then Throw New ArgumentNullException("EncryptionElementID")
        If Alg Is Nothing Then Throw New ArgumentNullException("Alg")
        If KeyName Is Nothing Then Throw New ArgumentNullException("KeyName")

        Dim ElementToEncrypt As XmlElement
        ElementToEncrypt = Doc.GetElementsByTagName(EncryptionElement)(0)
        If ElementToEncrypt Is Nothing Then Throw New XmlException("The specified element was not found")

        Dim sessionKey As Aes = Nothing

        Try
            sessionKey = Aes.Create()

            Dim eXml As New EncryptedXml()

            Dim encryptedElement As Byte() = eXml.EncryptData(ElementToEncrypt, sessionKey, False)

            Dim edElement As New EncryptedData()
            ' The element URL type makes the whole element, tags included, the encrypted content,
            ' so decryption restores the element itself.
            edElement.Type = EncryptedXml.XmlEncElementUrl

            edElement.Id = EncryptionElementID

            edElement.EncryptionMethod = New EncryptionMethod(EncryptedXml.XmlEncAES256Url)

            Dim encryptedKey As New EncryptedKey()
            ' False selects PKCS#1 v1.5 padding, matching the RSA 1.5 method URL set two lines
            ' below.
            Dim encryptedKeyBytes As Byte() = EncryptedXml.EncryptKey(sessionKey.Key, Alg, False)
            encryptedKey.CipherData = New CipherData(encryptedKeyBytes)
            encryptedKey.EncryptionMethod = New EncryptionMethod(EncryptedXml.XmlEncRSA15Url)

            Dim dataReference As New DataReference()
            ' Points the wrapped key at the EncryptedData Id so a decryptor can tie the key to
            ' this data.
            dataReference.Uri = "#" & EncryptionElementID

            encryptedKey.AddReference(dataReference)

            edElement.KeyInfo.AddClause(New KeyInfoEncryptedKey(encryptedKey))

            Dim keyInfoName As New KeyInfoName()
            ' Decrypt finds the RSA key by this name through AddKeyNameMapping, so both sides must
            ' pass the same string.
            keyInfoName.Value = KeyName

            encryptedKey.KeyInfo.AddClause(keyInfoName)

            edElement.CipherData.CipherValue = encryptedElement

            EncryptedXml.ReplaceElement(ElementToEncrypt, edElement, False)
        Catch ex As Exception
            Throw ex
        Finally
            ' Clears the session key material whether encryption succeeded or threw.
            If sessionKey Is Nothing = False Then
                sessionKey.Clear()
            End If
        End Try
    End Sub

    Private Sub Decrypt(ByVal Doc As XmlDocument, ByVal Alg As RSA, ByVal KeyName As String)
        If Doc Is Nothing Then Throw New ArgumentNullException("Doc")
        If Alg Is Nothing Then Throw New ArgumentNullException("Alg")
        If KeyName Is Nothing Then Throw New ArgumentNullException("KeyName")

        ' Mono's CryptoConfig lacks the XML Encryption names, so the AES-256 name Encrypt writes is
        ' mapped to the class the .NET Framework maps it to; without it DecryptDocument throws.
        CryptoConfig.AddAlgorithm(GetType(RijndaelManaged), EncryptedXml.XmlEncAES256Url)
        Dim exml As New EncryptedXml(Doc)
        ' The name must equal the KeyName given to Encrypt, or the wrapped session key cannot be
        ' matched to an RSA key.
        exml.AddKeyNameMapping(KeyName, Alg)
        exml.DecryptDocument()
    End Sub

    ''' <summary>
    ''' Reads the encrypted settings file and fills the shared fields and text boxes. Any failure
    ''' (missing file, other RSA key, bad XML) is swallowed and leaves the fields and ldstate
    ''' unchanged.
    ''' </summary>
    Private Sub ld_settings()
        Try
            Dim wmipath As String
            Dim sett As String

            Dim userdata As New XmlDocument()

            userdata.Load(dpath & "vsettings.xml")
            Dim cspParams As New CspParameters()
            cspParams.KeyContainerName = "Zenvetix_pcdt"

            Dim settings() As String
            Using rsaKey As New RSACryptoServiceProvider(cspParams)
                Decrypt(userdata, rsaKey, "rsaKey")
                sett = userdata.InnerText
            End Using
            ' Splitting on line breaks turns the decrypted element's text into one entry per
            ' written value; ElementAtOrDefault returns Nothing for positions the split did not
            ' produce.
            settings = sett.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

            uname = settings.ElementAtOrDefault(1)
            pw = settings.ElementAtOrDefault(2)
            wmipath = settings.ElementAtOrDefault(3)
            isaut = settings.ElementAtOrDefault(4)
            ' Trim removes the indentation spaces that the indented writer added around each
            ' value.
            isaut = Trim(isaut)
            wmprobe = wmipath
            uname = Trim(uname)
            txtun.Text = uname
            pw = Trim(pw)
            txtpw.Text = pw
            wmprobe = Trim(wmprobe)
            ldstate = 0
        Catch
        End Try
    End Sub

End Class
