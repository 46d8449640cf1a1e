Option Explicit On
Option Strict On

''' <summary>
''' Floor area reached by the supply air jet at the given airflow. The throw, and so the spacing of
''' the units, grows in proportion to the airflow (jet momentum), and the area with the square of
''' the spacing (the tables give BeaufschlagteFlaeche_Nom close to Geraeteabstand_max squared):
''' A = A_Nom * (V / V_Nom)².
''' </summary>
Public Class CFBeaufschlagteFlaecheBase
    Inherits CFCalculateResults

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

    ''' <summary>Data key of the nominal airflow belonging to BeaufschlagteFlaeche_Nom.</summary>
    Protected Overridable Function KeyNennVolumenstrom() As String
        Return "V_Nenn"
    End Function

    Public Sub Calculate(ByVal V As Double, ByVal i_strBeaufschlagteFlaeche As String)
        Dim dblFlaeche_Nom As Double = DataAsDbl("BeaufschlagteFlaeche_Nom")
        Dim dblV_Nom As Double = DataAsDbl(KeyNennVolumenstrom())

        Add(i_strBeaufschlagteFlaeche, dblFlaeche_Nom * (V / dblV_Nom) ^ 2)
    End Sub

End Class
