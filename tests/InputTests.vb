''' <summary>
''' The number boxes of the input panels (UNumericTextBox) as a user edits them.
''' </summary>
Public Class InputTests

    ''' <summary>Hands a key press to the box as the window does.</summary>
    Private Class CNumberBox
        Inherits UNumericTextBox
        Public Sub Press(ByVal chKey As Char)
            OnKeyPress(New KeyPressEventArgs(chKey))
        End Sub
    End Class

    <Fact>
    Public Sub Backspace_DeletesTheSelectedText()
        Using oBox As New CNumberBox With {.BaseType = GetType(Double), .Value = 21.5}
            ' Entering a box selects all of it.
            oBox.SelectAll()
            oBox.Press(ChrW(Keys.Back))
            Assert.Equal("", oBox.Text)
        End Using
    End Sub

End Class
