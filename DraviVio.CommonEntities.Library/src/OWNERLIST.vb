' XML-serializable wrapper whose array maps to repeated OWNERDATA elements with no enclosing
' element.
Imports System.Xml.Serialization

Public Structure OWNERLIST
    <XmlElement("OWNERDATA")>
    Public m_OWNERDATA() As OWNERDATA
End Structure
