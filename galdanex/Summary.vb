Imports System.ComponentModel
Imports System.IO
Imports System.Xml

''' <summary>
''' Holds a DataBook's summary metadata from two sources: UpdateFileInfo fills the file-system
''' facts, and LoadFile fills the user-edited fields from the first VSTSummary element in the file's
''' XML; SaveFile writes them back through ToXML.
''' </summary>
<Serializable()> Public Class Summary

#Region "Variables globales"
    Private m_Author As String
    Private m_Category As String
    Private m_Comment As String
    Private m_Keyword As String
    Private m_Source As String
    Private m_Subject As String
    Private m_Title As String
    Private m_Created As Date
    Private m_Modified As Date
    Private m_Location As String
    Private m_Size As String
    Private m_Accessed As Date

    ''' <summary>
    ''' Kept exactly as set or loaded; ToXML writes it into the Password element and LoadFile reads
    ''' it back.
    ''' </summary>
    Private m_Password As String

    ''' <summary>
    ''' Both the constructor and UpdateFileInfo assign this. The constructor assigns it even when
    ''' the file does not exist, so it can hold a path with no file behind it.
    ''' </summary>
    Public FileName As String = Nothing

#End Region

#Region "Propertes"

    ''' <summary>
    ''' Only UpdateFileInfo sets m_Location, so this returns Nothing until a file exists, whatever
    ''' the DefaultValue attribute says.
    ''' </summary>
    <Description("Displays the location of the DataBook."), Category("General"), DefaultValue("")> Public ReadOnly Property Location() As String
        Get
            Return m_Location
        End Get
    End Property

    <Description("Displays the author that is associated with the object."), Category("General")> Public Property Author() As String
        Get
            Return m_Author
        End Get
        Set(ByVal tmp_Author As String)
            m_Author = tmp_Author
        End Set
    End Property

    <Description("Displays the category that is associated with the object."), Category("Misc")> Public Property Category() As String
        Get
            Return m_Category
        End Get
        Set(ByVal tmp_Category As String)
            m_Category = tmp_Category
        End Set
    End Property

    <Description("Displays the comment that is associated with the object."), Category("Misc"), DefaultValue("")> Public Property Comment() As String
        Get
            Return m_Comment
        End Get
        Set(ByVal tmp_Comment As String)
            m_Comment = tmp_Comment
        End Set
    End Property
    <Description("Displays the keyword that is associated with the object."), Category("Misc"), DefaultValue("")> Public Property Keyword() As String
        Get
            Return m_Keyword
        End Get
        Set(ByVal tmp_Keyword As String)
            m_Keyword = tmp_Keyword
        End Set
    End Property
    <Description("Displays the source that is associated with the object."), Category("Misc"), DefaultValue("")> Public Property Source() As String
        Get
            Return m_Source
        End Get
        Set(ByVal tmp_Source As String)
            m_Source = tmp_Source
        End Set
    End Property
    <Description("Displays the subject that is associated with the object."), Category("Misc"), DefaultValue("")> Public Property Subject() As String
        Get
            Return m_Subject
        End Get
        Set(ByVal tmp_Subject As String)
            m_Subject = tmp_Subject
        End Set
    End Property

    <Description("Displays the title that is associated with the object."), Category("Misc"), DefaultValue("")> Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal tmp_Title As String)
            m_Title = tmp_Title
        End Set
    End Property
    ''' <summary>
    ''' Starts as the construction time. UpdateFileInfo then replaces it with the file's creation
    ''' time, and LoadFile replaces it from the XML.
    ''' </summary>
    <Description("Displays the date that the file or folder was created."), Category("General")> Public ReadOnly Property Created() As Date
        Get
            Return m_Created

        End Get
    End Property
    <Description("Displays the date that the information in this file or folder was last changed."), Category("General")> Public ReadOnly Property Modified() As Date
        Get
            Return m_Modified

        End Get
    End Property
    ''' <summary>
    ''' A preformatted string such as "3 KB" rather than a number, so it cannot be compared
    ''' numerically.
    ''' </summary>
    <Description("Displays the size of the DataBook."), Category("General")> Public ReadOnly Property Size() As String
        Get
            Return m_Size
        End Get
    End Property
    <Description("Displays the date that this file or folder was last opened."), Category("General")> Public ReadOnly Property Accessed() As Date
        Get
            Return m_Accessed
        End Get
    End Property

    ''' <summary>
    ''' Stores the value without any check, so the result is always True.
    ''' </summary>
    Public Function SetPassword(ByVal _password As String) As Boolean
        m_Password = _password
        SetPassword = True

    End Function
    Public Function GetPassword() As String
        GetPassword = m_Password

    End Function

#End Region

#Region "Main Procedure"

    ''' <summary>
    ''' Returns NoSummary when the file fails the GaldaNex check or has no VSTSummary element, OK
    ''' after reading, and Abort after logging any exception. Fields with no matching child element
    ''' keep their previous values.
    ''' </summary>
    Public Function LoadFile(ByVal FileName As String) As VST.VSTResult

        Dim FileXML As Xml.XmlDocument
        Dim xnList As XmlNodeList

        Dim xn As XmlNode
        Try
            If Not VST.IsGaldaNexFile(FileName) Then Return VST.VSTResult.NoSummary

            FileXML = New Xml.XmlDocument
            ' Loading does not fetch external resources such as DTDs or entities.
            FileXML.XmlResolver = Nothing
            FileXML.Load(FileName)

            xnList = FileXML.GetElementsByTagName("VSTSummary")

            If xnList.Count = 0 Then Return VST.VSTResult.NoSummary

            ' Only the first VSTSummary element is read. Child names must match exactly and
            ' case-sensitively, and any other child is skipped.
            For Each xn In xnList(0).ChildNodes
                Select Case xn.Name
                    Case "Author"
                        m_Author = xn.InnerText
                    Case "Category"
                        m_Category = xn.InnerText
                    Case "Comment"
                        m_Comment = xn.InnerText
                    Case "Keyword"
                        m_Keyword = xn.InnerText
                    Case "Source"
                        m_Source = xn.InnerText
                    Case "Subject"
                        m_Subject = xn.InnerText
                    Case "Password"
                        m_Password = xn.InnerText
                    Case "Title"
                        m_Title = xn.InnerText
                    Case "Created"
                        ' CDate parses with the current culture. Text it cannot parse throws and
                        ' ends in Abort, but fields assigned before that child keep their new
                        ' values.
                        m_Created = CDate(xn.InnerText)
                    Case "Modified"
                        m_Modified = CDate(xn.InnerText)

                End Select
            Next
            Return VST.VSTResult.OK

        Catch ex As Exception

            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return VST.VSTResult.Abort
        End Try

    End Function
    ''' <summary>
    ''' Returns False and changes nothing when the name is Nothing or the file is missing; otherwise
    ''' it refreshes FileName, size, location and all three timestamps.
    ''' </summary>
    Public Function UpdateFileInfo(ByVal _fileName As String) As Boolean

        ' Extract file information
        If _fileName Is Nothing Then Return False
        Dim thisFile As New FileInfo(_fileName)

        If Not thisFile.Exists Then Return False

        FileName = _fileName
        ' The length is divided by 1024 and rounded to a whole number with culture grouping, so
        ' 3000 bytes gives 2.93, shown as "3 KB".
        m_Size = FormatNumber(thisFile.Length / 1024, 0) & " KB"
        m_Location = thisFile.DirectoryName
        m_Modified = thisFile.LastWriteTime
        m_Created = thisFile.CreationTime
        m_Accessed = thisFile.LastAccessTime

        Return True


    End Function


    ''' <summary>
    ''' The file must already exist and hold well-formed XML, because it is loaded first. A missing
    ''' file or bad XML is logged, and the method returns False without writing anything.
    ''' </summary>
    Public Function SaveFile(ByVal FileName As String) As Boolean
        Try
            Dim FileXML As Xml.XmlDocument
            Dim NewNode As XmlNode
            Dim xn As XmlElement


            FileXML = New Xml.XmlDocument
            FileXML.XmlResolver = Nothing
            FileXML.Load(FileName)

            NewNode = FileXML.CreateNode(XmlNodeType.Element, "VSTSummary", "")
            ' ToXML(False) gives only the child elements, because NewNode is already the
            ' VSTSummary wrapper; passing True would nest a second wrapper.
            NewNode.InnerXml = ToXML(False)

            xn = FileXML.DocumentElement
            Dim OldNodes As XmlNodeList = FileXML.GetElementsByTagName("VSTSummary")
            If OldNodes.Count > 0 Then
                ' The replacement goes through the old node's own parent, so it works wherever the
                ' first VSTSummary sits, not only directly under the root.
                OldNodes(0).ParentNode.ReplaceChild(NewNode, OldNodes(0))
            Else
                ' With no existing summary, the new element becomes the last child of the root.
                xn.AppendChild(NewNode)
            End If

            FileXML.Save(FileName)
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Builds child elements in a fixed order. Text fields pass through SecurityElement.Escape so
    ''' characters such as &lt; and &amp; cannot break the markup, and a Nothing field gives an
    ''' empty element. Dates are written unescaped with the current culture's ToString.
    ''' </summary>
    Public Function ToXML(Optional ByVal Prefix As Boolean = False) As String
        Dim RetString As String
        ' Prefix sert à rajouter le préfixe VST
        RetString = "<Author>" & System.Security.SecurityElement.Escape(m_Author) & "</Author>" _
                    & "<Category>" & System.Security.SecurityElement.Escape(m_Category) & "</Category>" _
                    & "<Comment>" & System.Security.SecurityElement.Escape(m_Comment) & "</Comment>" _
                    & "<DateCreated>" & m_Created.ToString & "</DateCreated>" _
                    & "<DateModifed>" & m_Modified.ToString & "</DateModifed>" _
                    & "<Keyword>" & System.Security.SecurityElement.Escape(m_Keyword) & "</Keyword>" _
                    & "<Source>" & System.Security.SecurityElement.Escape(m_Source) & "</Source>" _
                    & "<Subject>" & System.Security.SecurityElement.Escape(m_Subject) & "</Subject>" _
                    & "<Password>" & System.Security.SecurityElement.Escape(m_Password) & "</Password>" _
                    & "<Title>" & System.Security.SecurityElement.Escape(m_Title) & "</Title>"


        If Prefix Then
            ' True gives a standalone VSTSummary fragment; SaveFile asks for False.
            RetString = "<VSTSummary>" & RetString & "</VSTSummary>"
        End If

        Return RetString

    End Function

    ''' <summary>
    ''' The author defaults to the Windows user name and both dates default to now. UpdateFileInfo
    ''' then replaces the dates with the file's times only when the file exists; with Nothing it
    ''' returns False and leaves the defaults in place.
    ''' </summary>
    Public Sub New(Optional ByVal _filename As String = Nothing)
        ' elements connus
        m_Author = Environment.UserName
        m_Created = Date.Now
        m_Modified = Date.Now
        FileName = _filename
        Me.UpdateFileInfo(_filename)

    End Sub


#End Region

End Class
