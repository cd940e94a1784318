''' <summary>
''' Pairs display text with an integer ID for combo box items, and converts between a combo box's
''' selection and those IDs.
''' </summary>
Module ModuleControl
    Structure ItemData
        Dim Text As String
        Dim ID As Integer
        Overrides Function ToString() As String
            Return (Text)
        End Function
        Sub New(ByVal S As String, ByVal I As Integer)
            Text = S : ID = I
        End Sub

    End Structure
    ''' <summary>
    ''' Returns 0 when nothing is selected; SelectedItem is read late-bound, so every item needs an
    ''' ID member.
    ''' </summary>
    Public Function Item_Data(ByVal ComboBoxLst As ComboBox) As Integer
        With ComboBoxLst
            If .SelectedIndex >= 0 Then
                Return (.SelectedItem.ID)
            Else
                Return (0)
            End If
        End With
    End Function
    Sub List_Index(ByVal ComboBoxLst As ComboBox, ByVal ID As Integer)
        With ComboBoxLst
            ' If no item has the ID, the selection stays as it was; the box ends enabled
            ' regardless.
            .Enabled = False
            For I As Integer = 0 To .Items.Count - 1
                If .Items(I).ID = ID Then
                    .SelectedIndex = I
                    Exit For
                End If
            Next
            .Enabled = True
        End With
    End Sub

End Module
