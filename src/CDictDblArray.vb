' Stores arrays of doubles under string keys. Adds a text dump of every entry and a single-element
' lookup that returns 0 instead of failing.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CDictDblArray
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	<para>Dictionary, der unter einem String-Key ein Array mit Double-Werten ablegt.</para>
''' </summary>
''' <remarks>
''' </remarks>
Public Class CDictDblArray
    Inherits Dictionary(Of String, Double())

    ''' <summary>
    ''' Passes straight through to the dictionary indexer, so a missing key throws
    ''' KeyNotFoundException here, unlike in Value.
    ''' </summary>
    <Obsolete("use Value instead")> _
    Public Default Overloads Property Item(ByVal i_strKey As String) As Double()
        Get
            Return MyBase.Item(i_strKey)
        End Get
        Set(ByVal Value As Double())
            MyBase.Item(i_strKey) = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds one line per key as "key: v1;v2;", formatting values in the current culture; e.g. key
    ''' A holding {1.5, 2} gives "A: 1.5;2;" plus a newline. An empty dictionary gives an empty
    ''' string.
    ''' </summary>
    Public Function GetKeyValuesAsList() As String
        Dim strKeyValues As String = ""
        For Each keyElm As String In Me.Keys
            Dim strValues As String = ""
            For Each val As Double In MyBase.Item(keyElm)
                strValues = String.Format("{0}{1};", strValues, val)
            Next
            strKeyValues = String.Format("{0}{1}: {2}{3}", strKeyValues, keyElm, strValues, vbNewLine)
        Next
        Return strKeyValues
    End Function

    ''' <summary>
    ''' Any failure, such as a missing key, a Nothing array or an index out of range, is caught and
    ''' reported as 0, so a stored 0 looks the same as a missing entry.
    ''' </summary>
    Public Function Value(ByVal i_strKey As String, ByVal i_nIndex As Integer) As Double
        Try
            Return MyBase.Item(i_strKey)(i_nIndex)
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
