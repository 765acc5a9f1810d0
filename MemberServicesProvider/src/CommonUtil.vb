' Serializes objects to XML text with XmlSerializer and validates XML strings against a schema
' file plus any inline schema by loading them into a document. ValidateXML registers
' ValidationEventHandle on its reader settings, and that handler turns every reported error or
' warning into an exception, so validation either returns True or throws.
Imports System
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Xml.Schema

Public Class CommonUtil
    Friend Shared Function SerializeObjectToXML(ByVal obj As Object, ByVal tp As Type) As String

        ' Built from tp rather than from obj's runtime type, so tp decides the element names
        ' written.
        Dim serializer = New XmlSerializer(tp)
        Dim xml = New StringBuilder()

        Try
            Dim writer = XmlWriter.Create(xml)
            serializer.Serialize(writer, obj)
            Return xml.ToString()
        Catch ex As Exception
            ' Serialization failures are not handled here; they go on to the caller.
            Throw ex
        Finally
        End Try

    End Function

    'Validates xml against XSD. throws exeptions if validation fails
    Friend Shared Function ValidateXML(ByVal strXML As Object) As Boolean

        Dim xmlSettings = New XmlReaderSettings()
        Dim xmlDoc = New XmlDataDocument()

        Try

            xmlSettings.ValidationType = ValidationType.Schema
            ' Lets a schema embedded in the document take part in validation alongside the
            ' file-based one.
            xmlSettings.ValidationFlags = xmlSettings.ValidationFlags Or System.Xml.Schema.XmlSchemaValidationFlags.ProcessInlineSchema
            ' Warnings also raise the event, so with ValidationEventHandle a warning fails
            ' validation just as an error does.
            xmlSettings.ValidationFlags = xmlSettings.ValidationFlags Or System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings
            ' Nothing as target namespace takes the namespace from the schema file itself; the
            ' file is read here, so a missing or invalid file throws before any XML is parsed.
            xmlSettings.Schemas.Add(Nothing, "C:\GetServiceabilityRequest.xsd")
            AddHandler xmlSettings.ValidationEventHandler, AddressOf ValidationEventHandle

            ' strXML must hold a string, since StringReader only accepts text.
            Dim sr = New System.IO.StringReader(strXML)
            Dim reader = Xml.XmlReader.Create(sr, xmlSettings)
            ' Loading pulls the validating reader through the whole document, so every validation
            ' event fires during this call; reaching the Return means none was reported.
            xmlDoc.Load(reader)

            Return True

        Catch ex As Exception
            Throw ex
        Finally
        End Try


    End Function

    ''' <summary>
    ''' Turns each validation message into a plain Exception, which aborts the Load in ValidateXML.
    ''' </summary>
    Friend Shared Sub ValidationEventHandle(ByVal sender As Object, ByVal args As ValidationEventArgs)

        Try
            Throw New Exception(args.Message)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
