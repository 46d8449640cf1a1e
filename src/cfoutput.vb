''' <summary>
''' Drives the eight output tabs of the result view, each wrapping one RichTextBox, with the PDF tab
''' also holding a button and a web browser. The tabs are built in a fixed order with project data
''' first. FillData passes one calculation result to every tab and freezes redraws of each one
''' around its fill, while FillProjectData refreshes only the project tab. The clipboard methods
''' copy either one tab, chosen by its tab index, or all tabs' formatted text joined in array order.
''' CFOutputSpecification is one such tab and writes a specification text picked by device family,
''' the Gtyp result and the language.
''' </summary>
Public Class CFOutput

    Private m_oFacOutputs As IOutput()

    Public Sub New(ByVal i_nIndexProjectData As Integer, ByVal io_rtbProjectData As System.Windows.Forms.RichTextBox, ByVal i_nIndexInputData As Integer, ByVal io_rtbInputData As System.Windows.Forms.RichTextBox, ByVal i_nIndexTechnicalData As Integer, ByVal io_rtbTechnicalData As System.Windows.Forms.RichTextBox, ByVal i_nIndexSpecification As Integer, ByVal io_rtbSpecification As System.Windows.Forms.RichTextBox, ByVal i_nIndexOptions As Integer, ByVal io_rtbOptions As System.Windows.Forms.RichTextBox, ByVal i_nIndexControl As Integer, ByVal io_rtbControl As System.Windows.Forms.RichTextBox, ByVal i_nIndexDimensions As Integer, ByVal io_rtbDimensions As System.Windows.Forms.RichTextBox, ByVal i_nIndexPDF As Integer, ByVal io_rtbPDF As System.Windows.Forms.RichTextBox, ByVal io_bnSHowPDF As System.Windows.Forms.Button, ByVal io_wbPDF As System.Windows.Forms.WebBrowser)
        ' FillProjectData takes element 0 as the project data output, so that entry must stay
        ' first.
        m_oFacOutputs = {New CFOutputProjectData(i_nIndexProjectData, io_rtbProjectData),
                         New CFOutputInputData(i_nIndexInputData, io_rtbInputData),
                         New CFOutputTechnicalData(i_nIndexTechnicalData, io_rtbTechnicalData),
                         New CFOutputSpecification(i_nIndexSpecification, io_rtbSpecification),
                         New CFOutputOptions(i_nIndexOptions, io_rtbOptions),
                         New CFOutputControl(i_nIndexControl, io_rtbControl),
                         New CFOutputDimensions(i_nIndexDimensions, io_rtbDimensions),
                         New CFOutputPDF(i_nIndexPDF, io_rtbPDF, io_bnSHowPDF, io_wbPDF)}

    End Sub

    Public Sub Clear()
        For Each oOutput As IOutput In m_oFacOutputs
            oOutput.ClearData()
        Next
    End Sub

    ''' <summary>
    ''' Doesn't clear the tabs first, since Clear is a separate call. And, unlike AndAlso, evaluates
    ''' both sides, so every tab is filled even after one returns False, and the result is True only
    ''' if all of them return True.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean
        Dim bResult As Boolean = True

        For Each oOutput As IOutput In m_oFacOutputs
            Try
                oOutput.LockUpdates()

                bResult = bResult And oOutput.FillData(i_oResult, i_eSubLanguage)

                ' Unlocking goes through CFRichTextBoxBase because IOutput doesn't declare
                ' UnlockUpdates, so every output must inherit that class or the cast throws.
                CType(oOutput, CFRichTextBoxBase).UnlockUpdates()

            Catch ex As Exception
                ' Unlocks before rethrowing so a failed tab isn't left frozen; the tabs after it
                ' are not filled.
                CType(oOutput, CFRichTextBoxBase).UnlockUpdates()

                Throw ex

            End Try
        Next

        Return bResult

    End Function

    Public Function FillProjectData(ByVal i_oProjectData As CFProjectData, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean
        Dim bResult As Boolean = True
        ' Relies on the constructor placing the project data output at index 0.
        Dim oOutput As CFOutputProjectData = CType(m_oFacOutputs(0), CFOutputProjectData)

        Try
            oOutput.LockUpdates()
            ' Unlike FillData, this clears the tab before refilling it.
            oOutput.ClearData()

            bResult = bResult And oOutput.FillData(i_oProjectData, i_eSubLanguage)

            oOutput.UnlockUpdates()

        Catch ex As Exception
            oOutput.UnlockUpdates()

            Throw ex
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Uses the first output whose TabIndex matches. Returns False when none matches or when
    ''' anything throws.
    ''' </summary>
    Public Function CopyToClipBoard(ByVal i_nIndex As Integer) As Boolean
        Try
            For Each oOutput As IOutput In m_oFacOutputs
                If oOutput.TabIndex = i_nIndex Then

                    ' The clipboard is cleared before the text box check, so a matching tab
                    ' without a text box leaves the clipboard empty and still reports True.
                    System.Windows.Forms.Clipboard.Clear()

                    If IsNothing(oOutput.RtbTextBox) Then
                        Return True
                    End If

                    ' Mono's SelectAll selects nothing after AppendText ended the text with a line break.
                    oOutput.RtbTextBox.Select(0, oOutput.RtbTextBox.TextLength)
                    oOutput.RtbTextBox.Copy()
                    ' Collapses the selection again so the visible tab doesn't stay highlighted.
                    oOutput.RtbTextBox.Select(0, 0)

                    Return True
                End If
            Next

            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function CopyToClipBoard() As Boolean
        ' A hidden scratch box collects all tabs' formatting, and the Finally disposes it whether
        ' copying succeeds or not.
        Dim rtbClipbrd As New System.Windows.Forms.RichTextBox

        Try
            rtbClipbrd.Clear()

            For Each oOutput As IOutput In m_oFacOutputs
                If Not IsNothing(oOutput.RtbTextBox) Then

                    ' Placing an empty selection at the end and assigning SelectedRtf appends each
                    ' tab's RTF with its formatting, in array order; tabs without a text box are
                    ' skipped.
                    rtbClipbrd.Select(rtbClipbrd.TextLength, 0)
                    rtbClipbrd.SelectedRtf = oOutput.RtbTextBox.Rtf

                End If
            Next

            System.Windows.Forms.Clipboard.Clear()
            rtbClipbrd.SelectAll()
            rtbClipbrd.Copy()

            Return True

        Catch ex As Exception
            Return False

        Finally
            rtbClipbrd.Dispose()
            rtbClipbrd = Nothing

        End Try
    End Function

End Class

Public Class CFOutputSpecification
    Inherits CFRichTextBoxBase
    Implements IOutput

    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As System.Windows.Forms.RichTextBox)
        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputSpecification)

    End Sub

    ''' <summary>
    ''' TabIndex and RtbTextBox only forward to the base so that these members can implement
    ''' IOutput.
    ''' </summary>
    Public Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            Return MyBase.TabIndex
        End Get
    End Property

    Public Overrides ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox Implements IOutput.RtbTextBox
        Get
            Return MyBase.RtbTextBox
        End Get
    End Property

    Public Sub ClearData() Implements IOutput.ClearData
        Clear()

    End Sub

    ''' <summary>
    ''' Stores the result for FillSpecification, then writes the text and a trailing empty line. It
    ''' reports True even when only the not-implemented text was written.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
        m_oResult = i_oResult

        FillSpecification(i_eSubLanguage)

        AddText("", EFont.Normal, EColor.Normal, True)
        Return True

    End Function

    Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates
        MyBase.LockUpdates()
    End Sub

    ''' <summary>
    ''' Has no Implements clause, so CFOutput reaches it through a CFRichTextBoxBase cast.
    ''' </summary>
    Public Overrides Sub UnlockUpdates()
        MyBase.UnlockUpdates()
    End Sub

    Private Function FillSpecification(ByVal i_eLanguage As CFRessourcenmanager.ESubLanguage) As Boolean
        Dim eFamily As CCommon.EFamilies
        Dim strGtyp As String
        Dim oResEntry As CFResourceTextEntries.CResourceTextEntry

        Try

            ' The device family and the Gtyp result together select the resource entry.
            eFamily = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription).Family
            strGtyp = CStr(m_oResult.oResults.Value("Gtyp"))

            oResEntry = CFResourceTextEntries.GetEntry(eFamily, strGtyp)

            Dim strText As String = ""

            ' Only German has regional variants; any other main language uses the general
            ' specification text.
            Select Case CFRessourcenmanager.GetInstance.GetLanguage()

                Case CFRessourcenmanager.ESprache.German
                    ' A sub-language not listed here leaves strText empty, which leads to the
                    ' not-implemented text.
                    Select Case i_eLanguage
                        Case CFRessourcenmanager.ESubLanguage.Default
                            strText = oResEntry.strIdSpec
                        Case CFRessourcenmanager.ESubLanguage.DE
                            strText = oResEntry.strIdSpecDE
                        Case CFRessourcenmanager.ESubLanguage.AT
                            strText = oResEntry.strIdSpecAT
                        Case CFRessourcenmanager.ESubLanguage.CH
                            strText = oResEntry.strIdSpecCH
                    End Select

                Case Else
                    strText = oResEntry.strIdSpec

            End Select


            AddIdText("_Titel", EFont.Bold, EColor.Normal, True, True)
            AddText("", EFont.Normal, EColor.Normal, True)

            If strText <> "" Then
                AddIdText(strText, EFont.Normal, EColor.Normal, True, True)
            Else
                AddNotImplemented()
            End If

        Catch ex As Exception
            ' Any exception while reading the device, the Gtyp result or the resource entry, or
            ' while writing, ends here instead of reaching FillData. Text written before the
            ' failure stays.
            AddNotImplemented()
        End Try

        Return True

    End Function

End Class
