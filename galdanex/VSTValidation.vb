' Holds validation settings as a serializable set of flags, an item list, a message and a
' misplaced-item policy. It performs no checks itself: every property only stores or returns its
' backing field. The constructor fixes just Indexed, and every other setting starts from its field
' initializer.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
<Serializable()> _
Public Class VSTValidation
    Private m_Unique As Boolean
    Private m_Required As Boolean
    ''' <summary>
    ''' Unlike the other flags, IndexedItems starts out True.
    ''' </summary>
    Private m_IndexedItems As Boolean = True
    Private m_Allow As Boolean
    Private m_Disallow As Boolean
    Private m_AutoAdd As Boolean
    ''' <summary>
    ''' Each instance gets its own empty list, so ItemList is not Nothing unless the setter assigns
    ''' Nothing. The getter hands out this live list, so a caller's Add changes this object's items.
    ''' </summary>
    Private m_ItemList As New List(Of String)
    Private m_Message As String = ""
    Private m_ZeroBasedIndex As Boolean
    Private m_Indexed As Boolean
    ''' <summary>
    ''' Defaults to Allow until a caller chooses another policy.
    ''' </summary>
    Private m_MisplacedItem As VST.MisplacedItem = VST.MisplacedItem.Allow
    Property MisplacedItem() As VST.MisplacedItem
        Get
            Return m_MisplacedItem
        End Get
        Set(ByVal value As VST.MisplacedItem)
            m_MisplacedItem = value
        End Set
    End Property

    Public Property Indexed() As Boolean
        Get
            Return m_Indexed
        End Get
        Set(ByVal value As Boolean)
            m_Indexed = value
        End Set
    End Property

    Public Property Unique() As Boolean
        Get
            Return m_Unique
        End Get
        Set(ByVal value As Boolean)
            m_Unique = value
        End Set
    End Property

    Public Property Required() As Boolean
        Get
            Return m_Required
        End Get
        Set(ByVal value As Boolean)
            m_Required = value
        End Set
    End Property

    Public Property IndexedItems() As Boolean
        Get
            Return m_IndexedItems
        End Get
        Set(ByVal value As Boolean)
            m_IndexedItems = value
        End Set
    End Property

    Public Property ItemList() As List(Of String)
        Get
            Return m_ItemList
        End Get
        Set(ByVal value As List(Of String))
            m_ItemList = value
        End Set
    End Property

    Public Property Message() As String
        Get
            Return m_Message
        End Get
        Set(ByVal value As String)
            m_Message = value
        End Set
    End Property

    Public Property ZeroBasedIndex() As Boolean
        Get
            Return m_ZeroBasedIndex
        End Get
        Set(ByVal value As Boolean)
            m_ZeroBasedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' For example, New VSTValidation(True) yields Indexed True with all other settings at their
    ''' initializer values.
    ''' </summary>
    Sub New(Optional ByVal _indexed As Boolean = False)
        m_Indexed = _indexed
    End Sub
End Class
