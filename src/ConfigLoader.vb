Imports System.ComponentModel
Imports System.Reflection
Imports System.Xml

''' <summary>
''' Saves a ConfigData as an XML file, one element per field holding the field's invariant text
''' (colours as their names or ARGB components), and loads it back.
''' </summary>
Public Class ConfigLoader
    Implements IDisposable

    Private Const RootName As String = "ConfigData"

    ''' <summary>
    ''' A file that is missing, is not XML or has another root element loads as a new ConfigData,
    ''' ValidData False. Fields whose element is absent keep their defaults.
    ''' </summary>
    Public Function LoadConfigFile(ByVal strFilename As String) As ConfigData
        ' Boxed once so that the reflected field writes land in this copy.
        Dim boxed As ValueType = New ConfigData
        Dim returndata As ConfigData
        Try
            Dim xmldoc As New XmlDocument
            xmldoc.Load(strFilename)
            If xmldoc.DocumentElement.Name <> RootName Then Return New ConfigData
            For Each field As FieldInfo In GetType(ConfigData).GetFields()
                Dim node As XmlElement = xmldoc.DocumentElement.Item(field.Name)
                If node IsNot Nothing Then
                    field.SetValue(boxed, TypeDescriptor.GetConverter(field.FieldType).ConvertFromInvariantString(node.InnerText))
                End If
            Next
            returndata = CType(boxed, ConfigData)
            returndata.ValidData = True
        Catch ex As Exception
            returndata = New ConfigData
        End Try
        Return returndata
    End Function

    Public Sub SaveConfigFile(ByVal strFilename As String, ByVal data As ConfigData)
        Dim settings As New XmlWriterSettings
        settings.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(strFilename, settings)
            writer.WriteStartElement(RootName)
            For Each field As FieldInfo In GetType(ConfigData).GetFields()
                writer.WriteElementString(field.Name, TypeDescriptor.GetConverter(field.FieldType).ConvertToInvariantString(field.GetValue(data)))
            Next
            writer.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Holds nothing to release; it is disposable for the callers' Using blocks.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
