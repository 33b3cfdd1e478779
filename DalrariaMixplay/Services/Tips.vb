Namespace Services

    ''' <summary>
    ''' The tips of the file named by the TipsFile setting: a tip element each, with its header
    ''' attribute and its text. Forward and Back go round the list and raise TipChanged.
    ''' </summary>
    Public Class Tips
        Public Event TipChanged(ByVal sender As Tips, ByVal e As EventArgs)

        Private m_tips As Xml.XmlNodeList
        Private m_index As Integer

        Public Sub New(ByVal fileName As String)
            Dim xdoc As New Xml.XmlDocument()
            xdoc.XmlResolver = Nothing
            xdoc.Load(fileName)
            m_tips = xdoc.SelectNodes("/tips/tip")
        End Sub

        Public ReadOnly Property Header() As String
            Get
                Return m_tips(m_index).Attributes("header").Value
            End Get
        End Property

        Public ReadOnly Property Body() As String
            Get
                Return m_tips(m_index).InnerText.Trim()
            End Get
        End Property

        Public Sub Forward()
            m_index = (m_index + 1) Mod m_tips.Count
            RaiseEvent TipChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub Back()
            m_index = (m_index + m_tips.Count - 1) Mod m_tips.Count
            RaiseEvent TipChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The file is read whole in New, so nothing stays open to close.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

End Namespace
