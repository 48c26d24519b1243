Imports System.Xml

''' <summary>
''' Each server becomes one server element under the root, with servername as its name attribute and
''' IPaddress as its text.
''' </summary>
Public Structure smtpserver
    Dim servername, IPaddress As String
End Structure
''' <summary>
''' Keeps samesize.xml in memory: the constructor loads it, readXML copies its elements into the
''' fields, the write methods edit the in-memory document, and only Updatexmlfile writes it back to
''' disk.
''' </summary>
Public Class XMLUtility
    ''' <summary>
    ''' Set by every write that changes the document and cleared at the end of readXML, so it marks
    ''' edits made since the last load.
    ''' </summary>
    Dim m_dirty As Boolean = False
    Dim xmlDoc As XmlDocument = New XmlDocument()
    Private m_mymail As String
    Private m_password As String
    Private m_tomail As List(Of String) = New List(Of String)
    Private m_ccmail As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Stays Nothing until readXML runs, so smtpserverlist returns Nothing before that.
    ''' </summary>
    Private m_smtpserverlist As List(Of smtpserver) = Nothing
    Private m_license As String
    Private m_lastselectedIndex As Integer
    Private m_starttick As Long
    Public Property lastselectedIndex() As Integer
        Get
            Return m_lastselectedIndex
        End Get
        Set(ByVal value As Integer)
            m_lastselectedIndex = value
        End Set
    End Property
    Public Property license() As String
        Get
            Return m_license
        End Get
        Set(ByVal value As String)
            m_license = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the time as ticks since 26 Dec 1971, and only while starttick is 0, which readXML
    ''' sets when the size element is missing. For example, a date one day after that base stores
    ''' 864000000000, since a day is that many 100-nanosecond ticks.
    ''' </summary>
    Public Sub writeXMLStartDateTicks(ByVal dat As Date)
        If m_starttick = 0 Then
            Dim ticks As Long
            Dim d1 As New Date(1971, 12, 26)
            ticks = dat.Ticks - d1.Ticks
            xmlDoc.SelectSingleNode("/SameSize/size").InnerText = ticks
        End If

    End Sub
    Public Sub writeXMLLicense(ByVal license As String)
        ' Compares against the license readXML loaded; m_license itself is not updated here. The
        ' lic element must already exist, because SelectSingleNode returns Nothing for a missing
        ' one.
        If Not license.Equals(m_license) Then
            xmlDoc.SelectSingleNode("/SameSize/lic").InnerText = license
            m_dirty = True
        End If
       
    End Sub
    Public Sub writeXMLPassword(ByVal password As String)
        ' The comparison is with the plain password readXML produced, not with the stored Base64
        ' text.
        If Not password.Equals(m_password) Then
            ' The password is kept protected for this user, not in plain text.
            xmlDoc.SelectSingleNode("/SameSize/mypassword").InnerText = Convert.ToBase64String(Security.Cryptography.ProtectedData.Protect( _
                Text.Encoding.UTF8.GetBytes(password), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
            m_dirty = True
        End If
       
    End Sub
    Public Sub writeXMLMymail(ByVal mymail As String)
        If Not mymail.Equals(m_mymail) Then
            xmlDoc.SelectSingleNode("/SameSize/myemail").InnerText = mymail
            m_dirty = True
        End If
    End Sub
    Public Sub writeXMLTomaillist(ByVal toMail As List(Of String))
        Dim mailnodeList As XmlNodeList
        ' List equality here is by reference, so passing back the same list that friendsmaillist
        ' returns skips the rewrite. Any other list, even one with equal contents, replaces every
        ' tomail element.
        If Not toMail.Equals(m_tomail) Then
            mailnodeList = xmlDoc.SelectNodes("/SameSize/tomail")
            ' The matches are copied to an array before removal, so removing nodes cannot disturb
            ' the enumeration.
            For Each node As Object In mailnodeList.Cast(Of Object).ToArray()
                xmlDoc.DocumentElement.RemoveChild(node)
            Next
            For Each str As String In toMail
                Dim newnode As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "tomail", Nothing)
                newnode.InnerText = str
                xmlDoc.DocumentElement.AppendChild(newnode)
            Next

            m_dirty = True
        End If

    End Sub
    Public Sub writeXMLCCmaillist(ByVal ccMail As List(Of String))
        Dim mailnodeList As XmlNodeList
        ' As with the tomail list, equality is by reference, so only the same list object skips
        ' the rewrite.
        If Not ccMail.Equals(m_ccmail) Then
            mailnodeList = xmlDoc.SelectNodes("/SameSize/ccmail")
            For Each node As Object In mailnodeList.Cast(Of Object).ToArray()
                xmlDoc.DocumentElement.RemoveChild(node)
            Next
            For Each str As String In ccMail
                Dim newnode As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "ccmail", Nothing)
                newnode.InnerText = str
                xmlDoc.DocumentElement.AppendChild(newnode)
            Next

            m_dirty = True
        End If

    End Sub
    ''' <summary>
    ''' The new element is appended after all existing children, so repeated calls add duplicates
    ''' rather than replacing entries.
    ''' </summary>
    Public Sub addSmtpServerItem(ByRef aSmtpserver As smtpserver)
        Dim sernode As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "server", Nothing)
        Dim xAttr As XmlAttribute = xmlDoc.CreateAttribute("name")
        xAttr.Value = aSmtpserver.servername
        sernode.Attributes.Append(xAttr)
        sernode.InnerText = aSmtpserver.IPaddress
        xmlDoc.DocumentElement.AppendChild(sernode)

        m_dirty = True

    End Sub
    ''' <summary>
    ''' indx counts server elements in document order from 0, so it must be less than their count
    ''' for Item to return a node.
    ''' </summary>
    Public Sub changeXMLIPAddress(ByVal indx As Integer, ByVal ipaddress As String)
        Dim nodelist As XmlNodeList = xmlDoc.SelectNodes("/SameSize/server")
        nodelist.Item(indx).InnerText = ipaddress
        m_dirty = True
    End Sub
    Public Sub writeXMLsmtpserverlist(ByVal smtpserver As List(Of smtpserver))
        Dim mailnodeList As XmlNodeList
        ' m_smtpserverlist is Nothing before readXML, so this test is then always true.
        If Not smtpserver.Equals(m_smtpserverlist) Then
            mailnodeList = xmlDoc.SelectNodes("/SameSize/server")
            For Each node As Object In mailnodeList.Cast(Of Object).ToArray()
                xmlDoc.DocumentElement.RemoveChild(node)
            Next
            For Each sno As smtpserver In smtpserver
                addSmtpServerItem(sno)
            Next

            m_dirty = True
        End If

    End Sub
    ''' <summary>
    ''' Only the document changes; the lastselectedIndex property keeps its old value until the next
    ''' readXML.
    ''' </summary>
    Public Sub writeXMLlasttimeIndex(ByVal indx As Integer)
        Dim node As XmlNode = Nothing
        node = xmlDoc.SelectSingleNode("/SameSize/selectedIndex")
        ' The integer is converted to its decimal text, e.g. 3 becomes "3".
        node.InnerText = indx
        m_dirty = True


    End Sub
    Public Property password() As String
        Get
            Return m_password
        End Get
        Set(ByVal value As String)
            m_password = value
        End Set
    End Property

    Public Property starttick() As Long
        Get
            Return m_starttick
        End Get
        Set(ByVal value As Long)
            m_starttick = value
        End Set
    End Property

    Public Property mymail() As String
        Get
            Return m_mymail
        End Get
        Set(ByVal value As String)
            m_mymail = value
        End Set
    End Property
    Public ReadOnly Property friendsmaillist() As List(Of String)
        Get
            Return m_tomail
        End Get
    End Property
    Public ReadOnly Property smtpserverlist() As List(Of smtpserver)
        Get
            Return m_smtpserverlist
        End Get
    End Property
    ''' <summary>
    ''' Fields with no matching element get defaults: the license becomes "None", starttick and the
    ''' index become 0, and the mail and password become empty.
    ''' </summary>
    Public Sub readXML()
        Dim nodelist As XmlNodeList = xmlDoc.SelectNodes("/SameSize/server")
        Dim nNode As XmlNode
        Dim licNode As XmlNode = Nothing
        licNode = xmlDoc.SelectSingleNode("/SameSize/lic")
        If licNode Is Nothing Then
            license = "None"
        Else
            license = licNode.InnerText
        End If
        Dim sizeNode As XmlNode = Nothing
        sizeNode = xmlDoc.SelectSingleNode("/SameSize/size")
        If sizeNode Is Nothing Then
            starttick = 0
        Else
            ' The element text is converted to Long, and a nonzero result makes
            ' writeXMLStartDateTicks leave the stored value alone.
            starttick = sizeNode.InnerText
        End If
        ' The server list is always rebuilt, so a document without server elements yields an empty
        ' list, not Nothing.
        m_smtpserverlist = New List(Of smtpserver)
        For Each nNode In nodelist
            Dim server As New smtpserver
            ' Every server element needs a name attribute, or GetNamedItem returns Nothing here.
            server.servername = nNode.Attributes.GetNamedItem("name").Value
            server.IPaddress = nNode.InnerText
            m_smtpserverlist.Add(server)
        Next
        nodelist = Nothing
        nNode = Nothing
        nodelist = xmlDoc.SelectNodes("/SameSize/tomail")
        Dim mystr As String
        ' With no tomail elements, the list from before the call is kept rather than emptied.
        If (nodelist IsNot Nothing) And (nodelist.Count <> 0) Then
            m_tomail = New List(Of String)
            For Each nNode In nodelist
                mystr = nNode.InnerText
                m_tomail.Add(mystr)
            Next
        End If
        nodelist = Nothing
        nNode = Nothing
        nodelist = xmlDoc.SelectNodes("/SameSize/ccmail")
        If (nodelist IsNot Nothing) And (nodelist.Count <> 0) Then
            m_ccmail = New List(Of String)
            For Each nNode In nodelist
                ' Entries whose text is exactly "none" are dropped, so they never reach ccMail.
                If Not "none".Equals(nNode.InnerText) Then
                    mystr = nNode.InnerText
                    m_ccmail.Add(mystr)
                End If

            Next
        End If
        Dim mymailNode As XmlNode = Nothing
        Dim mypasswordNode As XmlNode = Nothing
        mymailNode = xmlDoc.SelectSingleNode("/SameSize/myemail")
        If mymailNode Is Nothing Then
            mymail = ""
        Else
            mymail = mymailNode.InnerText
        End If
        mypasswordNode = xmlDoc.SelectSingleNode("/SameSize/mypassword")
        If mypasswordNode Is Nothing Then
            password = ""
        Else
            Try
                ' The element holds Base64 text from writeXMLPassword, which only the same Windows
                ' user can unprotect.
                password = Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect( _
                    Convert.FromBase64String(mypasswordNode.InnerText), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
            Catch ex As Exception
                ' None saved yet, or saved in plain text before: it reads as it stands.
                password = mypasswordNode.InnerText
            End Try
        End If
        Dim selectedIndexNode As XmlNode = Nothing
        selectedIndexNode = xmlDoc.SelectSingleNode("/SameSize/selectedIndex")
        If selectedIndexNode Is Nothing Then
            m_lastselectedIndex = 0
        Else
            m_lastselectedIndex = selectedIndexNode.InnerText
        End If
        ' After a load, the fields and the document agree again.
        m_dirty = False
    End Sub
    Public Function friendsMail() As String
        ' Joins with semicolons, e.g. a and b give "a;b"; an empty list gives "".
        Return String.Join(";", m_tomail.ToArray)
    End Function
    Public Function ccMail() As String
        Return String.Join(";", m_ccmail.ToArray)
    End Function
    Public Function splitMails(ByVal ccMailString As String) As List(Of String)
        ' This is the inverse of the joins above: "a;b" gives a and b, while "" gives one empty
        ' entry.
        Return ccMailString.Split(";").ToList
    End Function
    Public Sub New()
        xmlDoc = New XmlDocument()
        ' A relative path resolves against the current working directory, and the write methods
        ' need the root and its single elements to exist already.
        xmlDoc.Load("samesize.xml")
    End Sub
    Public Sub Updatexmlfile()
        ' Saves the whole document whether or not anything changed.
        xmlDoc.Save("samesize.xml")
    End Sub

End Class
