''' <summary>
''' Contract for output views with a RichTextBox and tab index that clear, fill from a
''' CFCalculate.TResult per sub-language, and lock updates.
''' </summary>
Public Interface IOutput
    'READ 
    ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox
    ReadOnly Property TabIndex() As Integer
    'METHODS 
    Sub ClearData()
    Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean
    Sub LockUpdates()
End Interface
