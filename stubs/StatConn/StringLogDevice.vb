' Stand-in for StatConnTools.StringLogDevice (statconn's COM log device): keeps the R console output
' that the connector it is bound to writes, as one string.
Namespace StatConnTools

    <ProgId("StatConnTools.StringLogDevice")>
    Public Class StringLogDevice
        Private ReadOnly m_Text As New StringBuilder

        ''' <summary>What R wrote since the device was made (LF line ends); Nothing while empty.</summary>
        Public ReadOnly Property Text As String
            Get
                Return If(m_Text.Length = 0, Nothing, m_Text.ToString)
            End Get
        End Property

        ''' <summary>The character device handed to StatConnector.SetCharacterOutputDevice.</summary>
        Public ReadOnly Property CharDev As Object
            Get
                Return Me
            End Get
        End Property

        Public Sub BindToServerOutput(server As Object)
            server.SetCharacterOutputDevice(Me)
        End Sub

        Public Sub WriteString(s As String)
            m_Text.Append(s)
        End Sub

        Public Sub Clear()
            m_Text.Length = 0
        End Sub
    End Class

End Namespace
