Option Explicit On
Option Strict On

''' <summary>
''' Base of every calculator and calculation step. A step is a short-lived object that writes into
''' the result dictionary of its calculator; the order of insertion is the order the debug list
''' shows. Values of the unit come from the data set m_oData.
''' </summary>
Public Class CFCalculateResults

#Region "Hinweis"

    ''' <summary>
    ''' A hint: the id of its text in the Output table and the values for its placeholders. The text
    ''' is looked up when it is read, so it follows the current language.
    ''' </summary>
    Public Class CHinweis

        Private m_strHinweisId As String = ""
        Private m_aroValues As Object() = New Object() {}

        Public Sub New()
        End Sub

        Public Sub New(ByVal i_strHinweisId As String, ByVal i_aroValues As Object())
            m_strHinweisId = i_strHinweisId
            m_aroValues = i_aroValues
        End Sub

        Public Property HinweisId() As String
            Get
                Return m_strHinweisId
            End Get
            Set(ByVal value As String)
                m_strHinweisId = value
            End Set
        End Property

        ''' <summary>
        ''' Without values the text is returned as it stands, placeholders included.
        ''' </summary>
        Public ReadOnly Property Hinweis() As String
            Get
                Dim strText As String = CFRessourcenmanager.GetInstance().GetText(m_strHinweisId, CFRessourcenmanager.EResourceTypes.ResOutputTechnicalData)
                If m_aroValues.Length = 0 Then
                    Return strText
                End If
                Return String.Format(strText, m_aroValues)
            End Get
        End Property

    End Class

#End Region

#Region "Member"

    Private Const KEY_HINWEIS As String = "Hinweis"

    Protected m_dicResults As CDictObject
    Protected m_oData As IData

#End Region

#Region "Konstruktor"

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        m_dicResults = i_dicResults
        m_oData = i_oData
    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property Results() As CDictObject
        Get
            Return m_dicResults
        End Get
    End Property

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Adds the value, or replaces it where the key is already there.
    ''' </summary>
    Protected Sub Add(ByVal i_strKey As String, ByVal i_oValue As Object)
        m_dicResults.SetValue(i_strKey, i_oValue)
    End Sub

    Protected Sub AddData(ByVal i_strKey As String)
        Add(i_strKey, m_oData.Value(i_strKey))
    End Sub

    Protected Sub AddData(ByVal i_strResultKey As String, ByVal i_strDataKey As String)
        Add(i_strResultKey, m_oData.Value(i_strDataKey))
    End Sub

    ''' <summary>
    ''' A separator line for the debug list. The running number keeps the key apart from every other.
    ''' </summary>
    Protected Sub AddDelimiter(ByVal i_strText As String)
        Add(String.Format("----- {0} ----- #{1}", i_strText, m_dicResults.Count), "")
    End Sub

    Protected Function DataAsDbl(ByVal i_strKey As String) As Double
        Return m_oData.ValueDbl(i_strKey)
    End Function

    ''' <summary>
    ''' Hints gather in one list under "Hinweis", each id once (two steps may check the same limit).
    ''' An empty id only makes sure that the list stands at its place in the order.
    ''' </summary>
    Protected Sub AddHinweis(ByVal i_strHinweisId As String, ByVal ParamArray i_aroValues As Object())
        Dim lstHinweise As List(Of CHinweis) = TryCast(m_dicResults.Value(KEY_HINWEIS), List(Of CHinweis))
        If lstHinweise Is Nothing Then
            lstHinweise = New List(Of CHinweis)
            Add(KEY_HINWEIS, lstHinweise)
        End If
        If i_strHinweisId.Length > 0 AndAlso Not lstHinweise.Exists(Function(h) h.HinweisId = i_strHinweisId) Then
            lstHinweise.Add(New CHinweis(i_strHinweisId, i_aroValues))
        End If
    End Sub

#End Region

End Class
