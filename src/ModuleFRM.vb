Imports System.Windows.Forms
Module ModuleFRM

    '*******************************************************************
    '*** ResetForm Sub Accepts A Form Param & resets all its objects ***
    '*******************************************************************

    Public Sub ResetForm(ByVal FormToReset As Form)
        Dim ctlChild As Control
        'Run Through All Of The Controls On The Form
        For Each ctlChild In FormToReset.Controls
            ResetControl(ctlChild)
        Next
    End Sub


    '*****************************************************************
    '*** ResetControl Sub Clears Again, Textboxes, CheckBoxes       ***
    '*** And ComboBoxes On This Form - If They Have No SkipTag     ***
    '*****************************************************************

    Public Sub ResetControl(ByVal ControlToReset As Control)
        'Check the tag of this control - it may tell you to skip it
        ClearControl(ControlToReset)
        'This Control May Contain Other Controls
        If ControlToReset.Controls.Count > 0 Then
            Dim I As Integer

            For I = 1 To ControlToReset.Controls.Count
                ResetControl(ControlToReset.Controls.Item(I - 1))
            Next I
        End If
    End Sub


    '****************************************************************
    '*** ClearControl Sub Accepts a control and clears it         ***
    '*** (unless the tag tells it to be skipped)                  ***
    '****************************************************************

    Public Sub ClearControl(ByVal ControlToClear As Control)
        'Does It Have A SkipTag
        Dim udtCheckBox As CheckBox
        Dim udtComboBox As ComboBox
        If InStr(ControlToClear.Tag, "skip", CompareMethod.Text) = 0 Then
            'Clear Contents Based On Type Of Control
            If TypeOf ControlToClear Is TextBox Then
                ControlToClear.Text = ""
            ElseIf TypeOf ControlToClear Is CheckBox Then
                udtCheckBox = CType(ControlToClear, CheckBox)
                udtCheckBox.Checked = False
            ElseIf TypeOf ControlToClear Is ComboBox Then
                udtComboBox = CType(ControlToClear, ComboBox)
                udtComboBox.SelectedIndex = -1
            End If
        End If
    End Sub

End Module
