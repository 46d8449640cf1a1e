' Holds string-keyed values of any type and lets XmlSerializer write and read them as a sequence
' of Item elements, each with a Key child and a Value child. TDeviceDescription values get their
' own serializer on both sides. Every other value goes through an Object serializer that knows the
' listed enums. ReadXml expects exactly the layout WriteXml emits. The typed getters turn a
' missing key or a failed conversion into a default value instead of an exception.
Imports Milazo.RenteRa.CCommon
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization


<System.Serializable()> _
<XmlRoot("CDictObject")> _
Public Class CDictObject
    Inherits Dictionary(Of String, Object)
    Implements IXmlSerializable

    ''' <summary>
    ''' The enums an input holds; the Object serializer writes them with their type, so that they
    ''' come back as the same enum and not as a number.
    ''' </summary>
    Private Shared ReadOnly VALUE_TYPES As Type() = {GetType(EMedium), GetType(EFilter), GetType(EFanSpeed), GetType(EMounting), GetType(EOrientation)}

    'must be implemented for ixmlseriaable
    Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema

        Return Nothing

    End Function

    ''' <summary>
    ''' Called with the reader on the wrapper element whose children WriteXml produced. It must
    ''' leave the reader past that element's end tag so the outer serializer can go on.
    ''' </summary>
    Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml

        Try

            Dim keySerializer As New XmlSerializer(GetType(String))
            ' An empty wrapper such as <CDictObject/> has no end tag, so once the reader steps
            ' past it there is nothing more to consume.
            Dim wasEmpty As Boolean = reader.IsEmptyElement
            reader.Read()

            If wasEmpty Then
                Return
            End If

            ' Each pass consumes one Item, and the loop stops at the wrapper's end tag.
            While (reader.NodeType <> System.Xml.XmlNodeType.EndElement)

                'Read elements from each pair.
                reader.ReadStartElement("Item")

                reader.ReadStartElement("Key")
                ' The key was written by a String serializer, so it sits inside its own string
                ' element within Key.
                Dim key As String = CType(keySerializer.Deserialize(reader), String)
                reader.ReadEndElement()

                reader.ReadStartElement("Value")

                ' The element name tested here must match what WriteXml writes. A
                ' TDeviceDescription value sits under that type's root element name, and
                ' everything else sits under the Object serializer's element, which carries its
                ' type so the listed enums come back as enums.
                Select Case reader.Name
                    Case "TDeviceDescription"
                        Dim valueSerializer As New XmlSerializer(GetType(TDeviceDescription))
                        Dim currentValue As TDeviceDescription = CType(valueSerializer.Deserialize(reader), TDeviceDescription)

                        ' Add throws on a duplicate key. Any exception ends reading and is passed
                        ' to the caller, and the entries added so far stay in the dictionary.
                        Add(key, currentValue)

                    Case Else
                        Dim valueSerializer As New XmlSerializer(GetType(Object), VALUE_TYPES)
                        Dim currentValue As Object = valueSerializer.Deserialize(reader)

                        Add(key, currentValue)

                End Select

                ' The first call closes Value and the next one closes Item.
                reader.ReadEndElement()

                reader.ReadEndElement()

                ' Skips whitespace between Items so the loop test sees either the next Item or the
                ' wrapper's end tag.
                reader.MoveToContent()

            End While

            ' Consumes the wrapper's end tag.
            reader.ReadEndElement()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes only the Item children, in key enumeration order; the caller opens and closes the
    ''' wrapper element.
    ''' </summary>
    Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml

        Try

            Dim keySerializer As New XmlSerializer(GetType(String))

            'can't serialize CMResources and other disposable objects
            'so we use special types instead

            For Each key As String In Keys
                writer.WriteStartElement("Item")

                writer.WriteStartElement("Key")
                keySerializer.Serialize(writer, key)
                writer.WriteEndElement()

                writer.WriteStartElement("Value")
                Dim value As Object = Me(key)

                ' This type test and the element name test in ReadXml must stay in step, or a
                ' value comes back through the wrong serializer.
                If TypeOf value Is TDeviceDescription Then
                    Dim valueSerializerDev As New XmlSerializer(GetType(TDeviceDescription))
                    valueSerializerDev.Serialize(writer, CType(value, TDeviceDescription))

                Else
                    Dim valueSerializer As New XmlSerializer(GetType(Object), VALUE_TYPES)
                    valueSerializer.Serialize(writer, value)

                End If

                writer.WriteEndElement()

                writer.WriteEndElement()

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    <Obsolete("use Value instead")>
    Default Public Overloads Property Item(ByVal i_strKey As String) As Object
        Get
            Return MyBase.Item(i_strKey)
        End Get
        Set(ByVal value As Object)
            MyBase.Item(i_strKey) = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one line per entry as key, colon, value, each ended by CRLF including the last; an
    ''' empty dictionary gives an empty string.
    ''' </summary>
    Public Function GetKeyValuesAsList() As String

        Dim strList As String = ""

        For Each strKey As String In Keys

            strList &= $"{strKey}: {Item(strKey)}{vbCrLf}"

        Next

        Return strList

    End Function

    ''' <summary>
    ''' Adds the key or replaces its value. Any exception, such as one from a null key, is dropped
    ''' without notice.
    ''' </summary>
    Public Sub SetValue(ByVal i_strKey As String, ByVal i_oValue As Object)
        Try
            Item(i_strKey) = i_oValue

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for a missing key, so a stored Nothing and an absent key look the same.
    ''' </summary>
    Public Function Value(ByVal i_strKey As String) As Object
        Try
            Return Item(i_strKey)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' A missing key or a value CDbl can't convert gives 0.0; for example, the string "abc" yields
    ''' 0.0.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strKey As String) As Double
        Try
            Return CDbl(Item(i_strKey))

        Catch ex As Exception
            Return 0.0
        End Try
    End Function


    ''' <summary>
    ''' CInt rounds halves to even, so 2.5 gives 2 and 3.5 gives 4. A missing key, an out-of-range
    ''' value or one that can't be converted gives 0.
    ''' </summary>
    Public Function ValueInt(ByVal i_strKey As String) As Integer
        Try
            Return CInt(Item(i_strKey))

        Catch ex As Exception
            Return 0
        End Try
    End Function


    Public Function ValueStr(ByVal i_strKey As String) As String
        Try
            Return CStr(Item(i_strKey))

        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' A missing or unconvertible value gives False, and a nonzero number converts to True.
    ''' </summary>
    Public Function ValueBool(ByVal i_strKey As String) As Boolean
        Try
            Return CBool(Item(i_strKey))

        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
