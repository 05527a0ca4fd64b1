' Holds the script editor's display and editing options as plain fields, exposed through
' properties that carry property-grid attributes, and moves them to and from an XML file. LoadFile
' first checks the file with IsGaldaNexFile, parses it, and copies the children of the first
' VSTScriptSetting element into the fields by element name. SaveFile loads the existing file,
' builds a replacement element from ToXML and writes the whole document back. The fields are the
' only shared state, so a load overwrites whatever was set through the properties, while elements
' missing from the file leave the current values untouched.
Imports System.ComponentModel

''' <summary>
''' Class that deals with the scripts
''' </summary>
<Serializable()> _
Public Class ScriptSetting
    ''' <summary>
    ''' Each DefaultValue attribute below repeats its field's initializer, because the property grid
    ''' compares the current value with it to decide whether a property counts as changed and can be
    ''' reset; change both together.
    ''' </summary>
    Private m_ShowOutliningCollapsers As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether outlining collapsers should be shown.
    ''' </summary>
    <DefaultValue(True), _
     Description("Gets or sets value indicating whether outlining collapsers should be shown."), _
     Category("Appearance")> _
    Public Property ShowOutliningCollapsers() As Boolean
        Get
            Return m_ShowOutliningCollapsers
        End Get
        Set(ByVal value As Boolean)
            m_ShowOutliningCollapsers = value
        End Set
    End Property

    Private m_ShowIndicatorMargin As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether bookmarks and indicator margin should be visible.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets value indicating whether bookmarks and indicator margin should be visible."), _
    Category("Appearance")> _
    Public Property ShowIndicatorMargin() As Boolean
        Get
            Return m_ShowIndicatorMargin
        End Get
        Set(ByVal value As Boolean)
            m_ShowIndicatorMargin = value
        End Set
    End Property

    Private m_WordWrapMarginVisible As Boolean = False
    ''' <summary>
    ''' Gets or sets bool that indicates whether text area should be shown.
    ''' </summary>
    <DefaultValue(False)> _
    <Description("Gets or sets bool that indicates whether text area should be shown.")> _
    <Category("Appearance")> _
    Public Property WordWrapMarginVisible() As Boolean
        Get
            Return m_WordWrapMarginVisible
        End Get
        Set(ByVal value As Boolean)
            m_WordWrapMarginVisible = value
        End Set
    End Property
    Private m_ShowUserMargin As Boolean = False
    ''' <summary>
    ''' Gets or sets visibility of the user margin.
    ''' </summary>
    <DefaultValue(False)> _
    <Description("Gets or sets visibility of the user margin.")> _
    <Category("Appearance")> _
    Public Property ShowUserMargin() As Boolean
        Get
            Return m_ShowUserMargin
        End Get
        Set(ByVal value As Boolean)
            m_ShowUserMargin = value
        End Set
    End Property

    Private m_ShowLineNumbers As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether line numbers should be shown.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets value indicating whether line numbers should be shown."), _
    Category("Appearance")> _
    Public Property ShowLineNumbers() As Boolean
        Get
            Return m_ShowLineNumbers
        End Get
        Set(ByVal value As Boolean)
            m_ShowLineNumbers = value
        End Set
    End Property

    Private m_ShowIndentationGuidelines As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether indentation guidelines should be shown.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets value indicating whether indentation guidelines should be shown."), _
    Category("Appearance")> _
    Public Property ShowIndentationGuidelines() As Boolean
        Get
            Return m_ShowIndentationGuidelines
        End Get
        Set(ByVal value As Boolean)
            m_ShowIndentationGuidelines = value
        End Set
    End Property

    Private m_ExtendSelectionToFarRight As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether line selection should be extended to far right.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets value indicating whether line selection should be extended to far right."), _
    Category("Appearance")> _
    Public Property ExtendSelectionToFarRight() As Boolean
        Get
            Return m_ExtendSelectionToFarRight
        End Get
        Set(ByVal value As Boolean)
            m_ExtendSelectionToFarRight = value
        End Set
    End Property
    Private m_TransparentSelection As Boolean = True
    ''' <summary>
    ''' Gets or sets transparency of the selection.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets transparency of the selection."), _
    Category("Appearance")> _
    Public Property TransparentSelection() As Boolean
        Get
            Return m_TransparentSelection
        End Get
        Set(ByVal value As Boolean)
            m_TransparentSelection = value
        End Set
    End Property

    Private m_ShowIndentationBlockBorders As Boolean = False
    ''' <summary>
    ''' Gets or sets bool that indicates whether indentation block borders should be drawn.
    ''' </summary>
    <DefaultValue(False)> _
    <Description("Gets or sets bool that indicates whether indentation block borders should be drawn.")> _
    <Category("Appearance")> _
    Public Property ShowIndentationBlockBorders() As Boolean
        Get
            Return m_ShowIndentationBlockBorders
        End Get
        Set(ByVal value As Boolean)
            m_ShowIndentationBlockBorders = value
        End Set
    End Property

    Private m_VirtualSpaceMode As Boolean = False
    ''' <summary>
    ''' Gets or sets value indication whether virtual space mode is enabled.
    ''' </summary>
    <DefaultValue(False), _
     Description("Gets or sets value indication whether virtual space mode is enabled."), _
     Category("Appearance")> _
    Public Property VirtualSpaceMode() As Boolean
        Get
            Return m_VirtualSpaceMode
        End Get
        Set(ByVal value As Boolean)
            m_VirtualSpaceMode = value
        End Set
    End Property

    Private m_ShowWhitespaces As Boolean = False
    ''' <summary>
    ''' Gets or sets value indicating whether whitespaces should be shown as special symbols.
    ''' </summary>
    <DefaultValue(False), _
    Description("Gets or sets value indicating whether whitespaces should be shown as special symbols."), _
    Category("Appearance")> _
    Public Property ShowWhitespaces() As Boolean
        Get
            Return m_ShowWhitespaces
        End Get
        Set(ByVal value As Boolean)
            m_ShowWhitespaces = value
        End Set
    End Property
    Private m_WordWrap As Boolean = False
    ''' <summary>
    ''' Gets or sets state of the word-wrapping mode.
    ''' </summary>
    <DefaultValue(False), _
    Description("Gets or sets state of the word-wrapping mode."), _
    Category("Appearance")> _
    Public Property WordWrap() As Boolean
        Get
            Return m_WordWrap
        End Get
        Set(ByVal value As Boolean)
            m_WordWrap = value
        End Set
    End Property

    Private m_UseTabs As Boolean = True
    ''' <summary>
    ''' Gets or sets value indicating whether tab symbols should be used.
    ''' </summary>
    <DefaultValue(True), _
    Description("Gets or sets value indicating whether tab symbols should be used."), _
    Category("Appearance")> _
    Public Property UseTabs() As Boolean
        Get
            Return m_UseTabs
        End Get
        Set(ByVal value As Boolean)
            m_UseTabs = value
        End Set
    End Property

    Private m_UseTabStops As Boolean = False
    ''' <summary>
    ''' Gets or sets bool that indicates whether tab stops should be used.
    ''' </summary>
    <DefaultValue(False)> _
    <Description("Gets or sets bool that indicates whether tab stops should be used.")> _
    <Category("Appearance")> _
    Public Property UseTabStops() As Boolean
        Get
            Return m_UseTabStops
        End Get
        Set(ByVal value As Boolean)
            m_UseTabStops = value
        End Set
    End Property
    Private m_ShowSelectionMargin As Boolean = True
    ''' <summary>
    ''' Gets or sets visibility of the selection margin.
    ''' </summary>
    <DefaultValue(True)> _
    <Description("Gets or sets visibility of the selection margin.")> _
    <Category("Appearance")> _
    Public Property ShowSelectionMargin() As Boolean
        Get
            Return m_ShowSelectionMargin
        End Get
        Set(ByVal value As Boolean)
            m_ShowSelectionMargin = value
        End Set
    End Property
    ''' <summary>
    ''' The meaning of each integer mode is left to whatever code reads this setting; nothing here
    ''' limits the range, so any Int32 loaded from the file is kept.
    ''' </summary>
    Private m_AutoIndentMode As Integer = 0
    ''' <summary>
    ''' Gets or sets mode of auto indentation.
    ''' </summary>
    <DefaultValue(0)> _
    <Description("Gets or sets mode of auto indentation.")> _
    <Category("Appearance")> _
    Public Property AutoIndentMode() As Integer
        Get
            Return m_AutoIndentMode
        End Get
        Set(ByVal value As Integer)
            m_AutoIndentMode = value
        End Set
    End Property


    ''' <summary>
    ''' Color.Empty has no DefaultValue attribute, and it does not survive a round trip: ToXML
    ''' writes its ToArgb value 0, and LoadFile turns 0 into Color.FromArgb(0), a fully transparent
    ''' black that is not equal to Color.Empty.
    ''' </summary>
    Private m_SelectionMarginBackgroundColor As Color = Color.Empty
    ''' <summary>
    ''' Gets or sets background color of the selection margin.
    ''' </summary>
    <Description("Gets or sets background color of the selection margin."), _
    Category("Appearance")> _
    Public Property SelectionMarginBackgroundColor() As Color
        Get
            Return m_SelectionMarginBackgroundColor
        End Get
        Set(ByVal value As Color)
            m_SelectionMarginBackgroundColor = value
        End Set
    End Property

    ''' <summary>
    ''' Written to the file through ToArgb, so Color.Red is stored as -65536, which is the signed
    ''' form of the ARGB value FFFF0000.
    ''' </summary>
    Private m_SelectionMarginForegroundColor As Color = Color.Red
    ''' <summary>
    ''' Gets or sets foreground color of the selection margin.
    ''' </summary>
    <Description("Gets or sets foreground color of the selection margin."), _
    Category("Appearance")> _
    Public Property SelectionMarginForegroundColor() As Color
        Get
            Return m_SelectionMarginForegroundColor
        End Get
        Set(ByVal value As Color)
            m_SelectionMarginForegroundColor = value
        End Set
    End Property

    Private m_SelectionMarginWidth As Integer = 5
    ''' <summary>
    ''' Gets or sets width of the selection margin.
    ''' </summary>
    <Description("Sets the width of the selection margin."), _
    Category("Appearance"), _
    DefaultValue(5)> _
    Public Property SelectionMarginWidth() As Integer
        Get
            Return m_SelectionMarginWidth
        End Get
        Set(ByVal value As Integer)
            ' No validation is done here or in LoadFile, so zero or negative widths are stored as
            ' given.
            m_SelectionMarginWidth = value
        End Set
    End Property

    Private m_TabSize As Integer = 2
    ''' <summary>
    ''' Gets or sets size of tabulation.
    ''' </summary>
    <DefaultValue(2)> _
    <Description("Gets or sets size of tabulation.")> _
    <Category("Appearance")> _
    Public Property TabSize() As Integer
        Get
            Return m_TabSize
        End Get
        Set(ByVal value As Integer)
            ' Like the other setters this stores the value unchecked; a TabSize of 0 or below is
            ' accepted both here and from the file.
            m_TabSize = value
        End Set
    End Property

    ''' <summary>
    ''' Returns NoSummary when the file fails the IsGaldaNexFile check or holds no VSTScriptSetting
    ''' element, OK once all recognised children are copied, and Abort when any exception occurs,
    ''' after logging it.
    ''' </summary>
    Public Function LoadFile(ByVal FileName As String) As VSTResult
        Try
            ' The check runs before any parsing, so a file that fails it is never opened as XML
            ' and no field changes.
            If IsGaldaNexFile(FileName) = False Then
                Return VSTResult.NoSummary
            End If

            Dim doc As System.Xml.XmlDocument
            doc = New System.Xml.XmlDocument()
            ' A missing file or malformed XML throws here and ends in the Abort branch with every
            ' field unchanged.
            doc.Load(FileName)
            Dim xNodeList As Xml.XmlNodeList
            ' GetElementsByTagName searches the whole document at any depth, and only the first
            ' match in document order is read, which is the same element SaveFile replaces.
            xNodeList = doc.GetElementsByTagName("VSTScriptSetting")
            If xNodeList.Count = 0 Then
                Return VSTResult.NoSummary
            End If

            ' Children are matched by element name, so their order in the file does not matter,
            ' and names not listed below are ignored without error.
            For Each child As System.Xml.XmlNode In xNodeList(0).ChildNodes
                Select Case child.Name
                    Case "ShowOutliningCollapsers"
                        ' CType and CBool convert a String the same way: "True" or "False" in any
                        ' case, or a number where 0 gives False and other numbers give True. Any
                        ' other text throws, and the load then returns Abort with the fields
                        ' already assigned in earlier iterations keeping their new values.
                        m_ShowOutliningCollapsers = CType(child.InnerText, Boolean)
                    Case "ShowIndicatorMargin"
                        m_ShowIndicatorMargin = CBool(child.InnerText)
                    Case "WordWrapMarginVisible"
                        m_WordWrapMarginVisible = CBool(child.InnerText)
                    Case "ShowUserMargin"
                        m_ShowUserMargin = CBool(child.InnerText)
                    Case "ShowLineNumbers"
                        m_ShowLineNumbers = CBool(child.InnerText)
                    Case "ShowIndentationGuidelines"
                        m_ShowIndentationGuidelines = CBool(child.InnerText)
                    Case "ExtendSelectionToFarRight"
                        m_ExtendSelectionToFarRight = CBool(child.InnerText)
                    Case "TransparentSelection"
                        m_TransparentSelection = CBool(child.InnerText)
                    Case "ShowIndentationBlockBorders"
                        m_ShowIndentationBlockBorders = CBool(child.InnerText)
                    Case "VirtualSpaceMode"
                        m_VirtualSpaceMode = CBool(child.InnerText)
                    Case "ShowWhitespaces"
                        m_ShowWhitespaces = CBool(child.InnerText)
                    Case "WordWrap"
                        m_WordWrap = CBool(child.InnerText)
                    Case "UseTabs"
                        m_UseTabs = CBool(child.InnerText)
                    Case "UseTabStops"
                        m_UseTabStops = CBool(child.InnerText)
                    Case "ShowSelectionMargin"
                        m_ShowSelectionMargin = CBool(child.InnerText)
                    Case "AutoIndentMode"
                        ' CInt rounds numeric text to even, so "2.5" becomes 2 and "3.5" becomes
                        ' 4; text that is not numeric throws and aborts the rest of the load.
                        m_AutoIndentMode = CInt(child.InnerText)
                    Case "SelectionMarginBackgroundColor"
                        ' The stored number is the signed ARGB integer written by ToXML, so
                        ' "-65536" gives back opaque red; alpha is part of the value, and a stored
                        ' 0 yields transparent black.
                        m_SelectionMarginBackgroundColor = Color.FromArgb(CInt(child.InnerText))
                    Case "SelectionMarginForegroundColor"
                        m_SelectionMarginForegroundColor = Color.FromArgb(CInt(child.InnerText))
                    Case "SelectionMarginWidth"
                        m_SelectionMarginWidth = CInt(child.InnerText)
                    Case "TabSize"
                        m_TabSize = CInt(child.InnerText)
                End Select
            Next

            ' Reaching here means every recognised child converted without error, even if the
            ' element had no children at all.
            Return VSTResult.OK
        Catch ex As Exception
            ' Exceptions are logged as errors and turned into a return value, so callers never see
            ' the exception itself.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return VSTResult.Abort

        End Try
    End Function
    ''' <summary>
    ''' Returns True when the document was written back and False when anything threw. The file must
    ''' already exist and hold well-formed XML with a root element, because it is loaded first and
    ''' the settings are merged into it rather than written to a fresh document.
    ''' </summary>
    Public Function SaveFile(ByVal FileName As String) As Boolean
        Try
            Dim newobj As Xml.XmlDocument = New Xml.XmlDocument()
            newobj.Load(FileName)

            Dim xnode As Xml.XmlNode
            ' The element is created with no namespace, matching the plain tag name LoadFile
            ' searches for.
            xnode = newobj.CreateNode(Xml.XmlNodeType.Element, "VSTScriptSetting", "")
            ' ToXML is called without the prefix, because xnode is already the VSTScriptSetting
            ' element and its inner XML should hold only the individual setting elements.
            xnode.InnerXml = Me.ToXML
            ' DocumentElement is used only when no VSTScriptSetting exists yet, in which case the
            ' new element becomes the root's last child.
            Dim someElement As Xml.XmlElement = newobj.DocumentElement
            ' The first VSTScriptSetting element in document order, which is the one LoadFile reads,
            ' is replaced. When there is none, the element is appended as a new child of the root.
            Dim oldList As Xml.XmlNodeList = newobj.GetElementsByTagName("VSTScriptSetting")
            If oldList.Count > 0 Then
                oldList(0).ParentNode.ReplaceChild(xnode, oldList(0))
            Else
                someElement.AppendChild(xnode)
            End If
            ' The whole loaded document is saved, so content outside the settings element is
            ' written back along with it.
            newobj.Save(FileName)
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Function to create a XML string for this class
    ''' </summary>
    Public Function ToXML(Optional ByVal Prefix As Boolean = False) As String

        Dim str As String
        ' No value is XML-escaped, which works because every value is a Boolean or an integer and
        ' cannot contain markup characters; a string-valued setting added here would need
        ' escaping.
        str = "<ShowOutliningCollapsers>" & m_ShowOutliningCollapsers.ToString & _
              "</ShowOutliningCollapsers><ShowIndicatorMargin>" & m_ShowIndicatorMargin.ToString & _
              "</ShowIndicatorMargin><WordWrapMarginVisible>" & m_WordWrapMarginVisible.ToString & _
              "</WordWrapMarginVisible><ShowUserMargin>" & m_ShowUserMargin.ToString & _
              "</ShowUserMargin><ShowLineNumbers>" & m_ShowLineNumbers.ToString & _
              "</ShowLineNumbers><ShowIndentationGuidelines>" & m_ShowIndentationGuidelines.ToString & _
              "</ShowIndentationGuidelines><ExtendSelectionToFarRight>" & m_ExtendSelectionToFarRight.ToString & _
              "</ExtendSelectionToFarRight><TransparentSelection>" & m_TransparentSelection.ToString & _
              "</TransparentSelection><ShowIndentationBlockBorders>" & m_ShowIndentationBlockBorders.ToString & _
              "</ShowIndentationBlockBorders><VirtualSpaceMode>" & m_VirtualSpaceMode.ToString & _
              "</VirtualSpaceMode><ShowWhitespaces>" & m_ShowWhitespaces.ToString & _
              "</ShowWhitespaces><WordWrap>" & m_WordWrap.ToString & _
              "</WordWrap><UseTabs>" & m_UseTabs.ToString & _
              "</UseTabs><UseTabStops>" & m_UseTabStops.ToString & _
              "</UseTabStops><ShowSelectionMargin>" & m_ShowSelectionMargin.ToString & _
              "</ShowSelectionMargin><AutoIndentMode>" & m_AutoIndentMode.ToString & _
              "</AutoIndentMode><SelectionMarginWidth>" & m_SelectionMarginWidth.ToString & _
              "</SelectionMarginWidth><TabSize>" & m_TabSize.ToString & _
              "</TabSize><SelectionMarginBackgroundColor>" & m_SelectionMarginBackgroundColor.ToArgb.ToString & _
              "</SelectionMarginBackgroundColor><SelectionMarginForegroundColor>" & m_SelectionMarginForegroundColor.ToArgb.ToString & _
              "</SelectionMarginForegroundColor>"


        ' SaveFile passes no argument and so gets the unwrapped form; a caller that needs a
        ' standalone element, for example to insert it into other XML, passes True.
        If Prefix = True Then
            str = "<VSTScriptSetting>" & str & "</VSTScriptSetting>"
        End If
        ' The field order here differs from the declaration order, which is harmless since
        ' LoadFile matches children by name.
        Return str
    End Function

End Class
