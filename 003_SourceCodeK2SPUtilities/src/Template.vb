''' <summary>
''' Holds one site template: its display title and, in WebTemplate, the name that GetSiteTemplates
''' reads from the template's Name attribute.
''' </summary>
Public Class Template
    Private m_Title As String
    Private m_WebTemplate As String


    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal Value As String)
            m_Title = Value
        End Set
    End Property


    Public Property WebTemplate() As String
        Get
            Return m_WebTemplate
        End Get
        Set(ByVal Value As String)
            m_WebTemplate = Value
        End Set
    End Property
End Class
