Imports System.Windows.Forms
Imports System.IO


''' <summary>
''' Tree node for a three-level device tree: an energy parent, an air-handling parent beneath it,
''' and a device leaf; the two flags pick which level the node is and so which description becomes
''' its Text and Name.
''' </summary>
Public Class UTreeNode
    Inherits TreeNode
    Implements ILanguage

#Region "Member Variables:"
    Private m_strTextId As String = ""
    Private m_strTextDef As String = ""
    ''' <summary>
    ''' The two parent flags are expected to be exclusive; if both are true, the constructor treats
    ''' the node as an energy parent because that branch is tested first.
    ''' </summary>
    Private m_bIsEnergyParent As Boolean
    Private m_bIsAirHandlingParent As Boolean
    ''' <summary>
    ''' Kept for every node kind, so parents also hold a device description; only its Energy, or its
    ''' Energy and AirHandling, are read for them.
    ''' </summary>
    Private m_oDevice As CCommon.TDeviceDescription
#End Region

#Region "Public Concstructors:"
    ''' <summary>
    ''' The Name is built from descriptions, so sibling nodes with equal descriptions get equal
    ''' Names; for example, energy description E and air-handling description A give the
    ''' air-handling parent the Name ndEA.
    ''' </summary>
    Public Sub New(ByVal i_bIsEnergyParent As Boolean, _
                   ByVal i_bIsAirHandlingParent As Boolean, _
                   ByVal i_oDevice As CCommon.TDeviceDescription)
        MyBase.New()
        m_bIsEnergyParent = i_bIsEnergyParent
        m_bIsAirHandlingParent = i_bIsAirHandlingParent
        m_oDevice = i_oDevice
        Dim strEnergy As String = CCommon.EnergyToDescription(m_oDevice.Energy)
        Dim strAddOn As String = CCommon.AirHandlingToDescription(m_oDevice.AirHandling)
        Dim strFamily As String = CCommon.FamiliyToDescription(m_oDevice.Family)
        If (m_bIsEnergyParent) Then
            Me.Text = strEnergy
            ' Only the energy description goes into the Name, so every device sharing that energy
            ' maps to the same parent node name.
            Me.Name = String.Format("nd{0}", strEnergy)
        ElseIf (m_bIsAirHandlingParent) Then
            Me.Text = strAddOn
            ' The energy part is prefixed so that air-handling parents with the same description
            ' under different energy parents still get distinct Names.
            Me.Name = String.Format("nd{0}{1}", strEnergy, strAddOn)
        Else
            ' A leaf shows family plus the device's own description, but its Name uses UnitType
            ' instead of the description.
            Me.Text = String.Format("{0} {1}", strFamily, m_oDevice.Description)
            Me.Name = String.Format("nd{0}{1}", strFamily, _
                                    m_oDevice.UnitType)
        End If
    End Sub
#End Region

#Region "Public Properties:"

    Public ReadOnly Property Device() As CCommon.TDeviceDescription
        Get
            Return m_oDevice
        End Get
    End Property

    Public ReadOnly Property IsEnergyParent() As Boolean
        Get
            Return m_bIsEnergyParent
        End Get
    End Property

    Public ReadOnly Property IsAirHandlingParent() As Boolean
        Get
            Return m_bIsAirHandlingParent
        End Get
    End Property
#End Region

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++'
    '++++++++++++++++++++++++++++++ Implemented Interfaces: ++++++++++++++++++++++++++++'
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++'

#Region "Public Methods:"
    ''' <summary>
    ''' Refreshes only parent texts after a language switch; leaf Text and every node's Name keep
    ''' the values set in the constructor.
    ''' </summary>
    Public Sub UpdateLanguage() Implements ILanguage.UpdateLanguage
        If (m_bIsEnergyParent) Then
            Me.Text = CCommon.EnergyToDescription(m_oDevice.Energy)
        End If
        If (m_bIsAirHandlingParent) Then
            Me.Text = CCommon.AirHandlingToDescription(m_oDevice.AirHandling)
        End If
    End Sub
#End Region
End Class

''' <summary>
''' Project file root; it supports both a binary format (SaveBinary/LoadBinary) and an XML format
''' (Save/Load), and each format's load method replaces only the two data parts of the existing
''' instance.
''' </summary>
<Serializable> _
Public Class CFInOut
#Region "Member Variables:"
    ''' <summary>
    ''' Set from the running application's version at construction; neither load method copies it
    ''' from the file, so it keeps the current program's version after a load.
    ''' </summary>
    Private m_strVersion As String
    Private m_oFacProjectData As CFProjectData
    Private m_oFacInputData As CFInput
#End Region

#Region "Property methods:"
    Public Property Version() As String
        Get
            Return m_strVersion
        End Get
        Set(ByVal Value As String)
            m_strVersion = Value
        End Set
    End Property

    Public Property FacProjectData() As CFProjectData
        Get
            Return m_oFacProjectData
        End Get
        Set(ByVal Value As CFProjectData)
            m_oFacProjectData = Value
        End Set
    End Property

    Public Property FacInputData() As CFInput
        Get
            Return m_oFacInputData
        End Get
        Set(ByVal Value As CFInput)
            m_oFacInputData = Value
        End Set
    End Property
#End Region

#Region "Public Constructors:"
    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor, and the fresh sub-objects mean a
    ''' new instance never exposes Nothing for either data part.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_strVersion = My.Application.Info.Version.ToString()
        m_oFacProjectData = New CFProjectData()
        m_oFacInputData = New CFInput()
    End Sub
#End Region

#Region "Public methods:"
    ''' <summary>
    ''' Writes the whole object graph, including nested project and input data, with
    ''' BinaryFormatter; any error, such as an unwritable path, yields False and is not rethrown.
    ''' </summary>
    Public Function SaveBinary(ByVal i_strFileName As String) As Boolean
        Try
            'Serialize this class:
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            ' File.Create overwrites an existing file; if serialization fails midway, a partly
            ' written file can be left behind.
            Using fs As System.IO.FileStream = System.IO.File.Create(i_strFileName)
                bf.Serialize(fs, Me)
                fs.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads a file written by SaveBinary; a missing file, a corrupt stream or a type rejected by
    ''' the binder all end in the catch and return False.
    ''' </summary>
    Public Function LoadBinary(ByVal i_strFileName As String) As Boolean
        Try

            Using fs As New FileStream(i_strFileName, _
                        FileMode.Open)

                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' Without this binder the formatter would resolve whatever types the stream names;
                ' with it, only the types allowed in BindToType can be created.
                bf.Binder = New CProjectBinder()

                Dim oFac As New CFInOut()
                ' Deserialize returns Object; the implicit conversion to CFInOut throws if the
                ' file's root is another type, which also gives False.
                oFac = bf.Deserialize(fs)
                fs.Close()

                ' The current instance is updated in place instead of being replaced, so callers
                ' holding a reference to it see the loaded data.
                FacInputData = oFac.FacInputData
                FacProjectData = oFac.FacProjectData
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' XML counterpart of SaveBinary; only public read/write properties are written, so the private
    ''' fields are reached through Version, FacProjectData and FacInputData.
    ''' </summary>
    Public Function Save(ByVal i_strFileName As String) As Boolean
        Try
            Using sWriter As New System.IO.StreamWriter(i_strFileName)
                ' Built from the runtime type, so an instance of a derived class would be
                ' serialized with that derived type.
                Dim oSerializer As New System.Xml.Serialization. _
                XmlSerializer(Me.GetType())
                oSerializer.Serialize(sWriter, Me)
                sWriter.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads XML written by Save; as with LoadBinary, the saved version is discarded and only the
    ''' two data parts are copied onto this instance.
    ''' </summary>
    Public Function Load(ByVal i_strFileName As String) As Boolean
        Try
            ' Create an XmlSerializer
            Using sReader As New _
                System.IO.StreamReader(i_strFileName)

                ' The serializer type must match the XML root written by Save, otherwise
                ' Deserialize throws and the method returns False.
                Dim oSerializer As _
                New System.Xml.Serialization.XmlSerializer(Me.GetType())

                Dim oFac As New CFInOut()

                ' Use the serializer to hydrate our new class object
                oFac = oSerializer.Deserialize(sReader)
                sReader.Close()

                ' If the XML lacks an element, the deserialized object keeps the default from its
                ' constructor, so these assignments do not yield Nothing for a missing section.
                FacInputData = oFac.FacInputData
                FacProjectData = oFac.FacProjectData
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Internal Classes:"
    ''' <summary>
    ''' Lets LoadBinary build only the program's own types and the dictionary parts that
    ''' CDictObject is made of; a file that names any other type is not loaded.
    ''' </summary>
    Private Class CProjectBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' These are compared by FullName; for generic types that name embeds the
        ''' assembly-qualified names of the type arguments, so a stream entry matches only when its
        ''' name is exactly the same string.
        ''' </summary>
        Private Shared ReadOnly FRAMEWORK_TYPES As Type() = {GetType(Dictionary(Of String, Object)), _
                                                             GetType(KeyValuePair(Of String, Object)), _
                                                             EqualityComparer(Of String).Default.GetType()}

        ''' <summary>
        ''' Called by the formatter for each type named in the stream; returning a Type allows it,
        ''' while throwing aborts the whole load.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim oAssembly As System.Reflection.Assembly = GetType(CFInOut).Assembly
            ' Only the simple assembly name is compared, so files written by other builds of this
            ' assembly, with a different version or culture, still resolve.
            If (New System.Reflection.AssemblyName(assemblyName).Name = oAssembly.GetName().Name) Then
                ' Nested types use the plus-sign form in typeName, which Assembly.GetType resolves
                ' directly; Nothing means the name is not in this assembly, so the framework list
                ' is checked next.
                Dim oType As Type = oAssembly.GetType(typeName)
                If (oType IsNot Nothing) Then Return oType
            End If
            For Each oType As Type In FRAMEWORK_TYPES
                If (oType.FullName = typeName) Then Return oType
            Next
            ' The message carries only the rejected type name; LoadBinary catches this and reports
            ' False.
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class
#End Region
End Class

''' <summary>
''' Project header data, made of one project-info block and three address blocks for the different
''' roles.
''' </summary>
<Serializable> _
Public Class CFProjectData
#Region "Member Variables:"
    ''' <summary>
    ''' Field initializers and the constructor both create the sub-objects, so a new instance never
    ''' starts with Nothing; the setters still accept Nothing.
    ''' </summary>
    Private m_oProjektInfo As CFProjektInfo = New CFProjektInfo()
    Private m_oKunde As CFAdresse = New CFAdresse()
    Private m_oBauherr As CFAdresse = New CFAdresse()
    Private m_oPlaner As CFAdresse = New CFAdresse()
#End Region

#Region "Property methods:"

    Public Property ProjektInfo() As CFProjektInfo
        Get
            Return m_oProjektInfo
        End Get
        Set(ByVal Value As CFProjektInfo)
            m_oProjektInfo = Value
        End Set
    End Property

    Public Property Kunde() As CFAdresse
        Get
            Return m_oKunde
        End Get
        Set(ByVal Value As CFAdresse)
            m_oKunde = Value
        End Set
    End Property

    Public Property Bauherr() As CFAdresse
        Get
            Return m_oBauherr
        End Get
        Set(ByVal Value As CFAdresse)
            m_oBauherr = Value
        End Set
    End Property

    Public Property Planer() As CFAdresse
        Get
            Return m_oPlaner
        End Get
        Set(ByVal Value As CFAdresse)
            m_oPlaner = Value
        End Set
    End Property
#End Region

#Region "Public Constructors:"
    Public Sub New()
        MyBase.New()
        m_oProjektInfo = New CFProjektInfo()
        m_oKunde = New CFAdresse()
        m_oBauherr = New CFAdresse()
        m_oPlaner = New CFAdresse()
    End Sub
#End Region

#Region "Internal Classes:"
    ''' <summary>
    ''' Plain string holder for project name, number, date and information; nothing is parsed or
    ''' checked.
    ''' </summary>
    <Serializable> _
    Public Class CFProjektInfo
#Region "Member Variables:"
        Private m_strName As String = ""
        Private m_strNummer As String = ""
        ''' <summary>
        ''' The date is kept as free text, so no format or culture conversion happens when saving or
        ''' loading.
        ''' </summary>
        Private m_strDatum As String = ""
        Private m_strInformation As String = ""
#End Region

#Region "Property methods:"
        Public Property Name() As String
            Get
                Return m_strName
            End Get
            Set(ByVal Value As String)
                m_strName = Value
            End Set
        End Property

        Public Property Nummer() As String
            Get
                Return m_strNummer
            End Get
            Set(ByVal Value As String)
                m_strNummer = Value
            End Set
        End Property

        Public Property Datum() As String
            Get
                Return m_strDatum
            End Get
            Set(ByVal Value As String)
                m_strDatum = Value
            End Set
        End Property

        Public Property Information() As String
            Get
                Return m_strInformation
            End Get
            Set(ByVal Value As String)
                m_strInformation = Value
            End Set
        End Property

#End Region

#Region "Public Constructors"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region
    End Class
#End Region

#Region "Internal Classes:"
    ''' <summary>
    ''' Address record shared by the customer, builder and planner roles; every field is free text.
    ''' </summary>
    <Serializable> _
    Public Class CFAdresse

#Region "Member Variables:"
        ''' <summary>
        ''' Fields default to empty strings, so the XML serializer writes an empty element rather
        ''' than omitting a value that was never set.
        ''' </summary>
        Private m_strFirma As String = ""
        Private m_strAnsprechpartner As String = ""
        Private m_strStrasse As String = ""
        Private m_strPLZ As String = ""
        Private m_strOrt As String = ""
        Private m_strLand As String = ""
        Private m_strTelefon As String = ""
        Private m_strFax As String = ""
        Private m_strEmail As String = ""
#End Region

#Region "Property methods:"

        Public Property Firma() As String
            Get
                Return m_strFirma
            End Get
            Set(ByVal Value As String)
                m_strFirma = Value
            End Set
        End Property

        Public Property Ansprechpartner() As String
            Get
                Return m_strAnsprechpartner
            End Get
            Set(ByVal Value As String)
                m_strAnsprechpartner = Value
            End Set
        End Property

        Public Property Strasse() As String
            Get
                Return m_strStrasse
            End Get
            Set(ByVal Value As String)
                m_strStrasse = Value
            End Set
        End Property

        Public Property PLZ() As String
            Get
                Return m_strPLZ
            End Get
            Set(ByVal Value As String)
                m_strPLZ = Value
            End Set
        End Property

        Public Property Ort() As String
            Get
                Return m_strOrt
            End Get
            Set(ByVal Value As String)
                m_strOrt = Value
            End Set
        End Property

        Public Property Land() As String
            Get
                Return m_strLand
            End Get
            Set(ByVal Value As String)
                m_strLand = Value
            End Set
        End Property

        Public Property Telefon() As String
            Get
                Return m_strTelefon
            End Get
            Set(ByVal Value As String)
                m_strTelefon = Value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return m_strFax
            End Get
            Set(ByVal Value As String)
                m_strFax = Value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return m_strEmail
            End Get
            Set(ByVal Value As String)
                m_strEmail = Value
            End Set
        End Property
#End Region

#Region "Public Constructors:"
        Public Sub New()
            MyBase.New()
        End Sub
#End Region
    End Class
#End Region
End Class
