' Stand-in for the outside settings library PROJECT.Profile, which can't be had: its Xml class
' reads and writes entries of a profile file laid out as
' <profile><section name="..."><entry name="...">value</entry></section></profile>.
Namespace Global.PROJECT.Profile

    Public Class Xml

        Private ReadOnly m_Path As String

        Public Sub New(ByVal Path As String)
            m_Path = Path
        End Sub

        Public Function GetValue(ByVal Section As String, ByVal Entry As String) As String
            If Not IO.File.Exists(m_Path) Then Return Nothing
            Dim doc As New System.Xml.XmlDocument
            doc.Load(m_Path)
            Dim node As System.Xml.XmlNode = FindEntry(doc, Section, Entry, False)
            If node Is Nothing Then Return Nothing
            Return node.InnerText
        End Function

        Public Sub SetValue(ByVal Section As String, ByVal Entry As String, ByVal Value As Object)
            Dim doc As New System.Xml.XmlDocument
            If IO.File.Exists(m_Path) Then
                doc.Load(m_Path)
            Else
                doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
                doc.AppendChild(doc.CreateElement("profile"))
            End If
            FindEntry(doc, Section, Entry, True).InnerText = Convert.ToString(Value)
            doc.Save(m_Path)
        End Sub

        Private Shared Function FindEntry(ByVal doc As System.Xml.XmlDocument, ByVal Section As String, ByVal Entry As String, ByVal Create As Boolean) As System.Xml.XmlElement
            Dim sec As System.Xml.XmlElement = FindChild(doc.DocumentElement, "section", Section, Create)
            If sec Is Nothing Then Return Nothing
            Return FindChild(sec, "entry", Entry, Create)
        End Function

        Private Shared Function FindChild(ByVal parent As System.Xml.XmlElement, ByVal Tag As String, ByVal Name As String, ByVal Create As Boolean) As System.Xml.XmlElement
            For Each child As System.Xml.XmlNode In parent.ChildNodes
                If child.Name = Tag AndAlso CType(child, System.Xml.XmlElement).GetAttribute("name") = Name Then
                    Return child
                End If
            Next
            If Not Create Then Return Nothing
            Dim elem As System.Xml.XmlElement = parent.OwnerDocument.CreateElement(Tag)
            elem.SetAttribute("name", Name)
            parent.AppendChild(elem)
            Return elem
        End Function

    End Class

End Namespace
