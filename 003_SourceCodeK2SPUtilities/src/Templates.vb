''' <summary>
''' Read-only list of Template objects over an ArrayList, offering zero-based indexing, a count and
''' enumeration. Only code in the same assembly can create one, and GetSiteTemplates fills it
''' through Add in document order.
''' </summary>
Public Class Templates
    Implements System.Collections.IEnumerable
    Friend m_Items As New Collections.ArrayList
    Friend Sub New()
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Template
        Get
            Return m_Items(index)
        End Get
    End Property
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return m_Items.GetEnumerator
    End Function
    Public ReadOnly Property Count() As Integer
        Get
            Return m_Items.Count
        End Get
    End Property
    Public Function Add(ByVal oTemplate As Template)
        m_Items.Add(oTemplate)
    End Function
End Class
