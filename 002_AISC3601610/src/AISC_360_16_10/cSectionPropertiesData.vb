Namespace AISC_360_16_10
    ''' <summary>
    ''' The section tables as an object: each call is handed to 009's modSectionPropertiesData
    ''' (linked), which holds the reader.
    ''' </summary>
    Public Class cSectionPropertiesData
        Public Sub LoadSectionFiles(ByVal cbo As ComboBox)
            modSectionPropertiesData.LoadSectionFiles(cbo)
        End Sub
        Public Function SectionsListBoxSelected(ByVal cboText As String, ByVal dlgOpen As OpenFileDialog) As String
            Return modSectionPropertiesData.SectionsListBoxSelected(cboText, dlgOpen)
        End Function
        Public Sub Read_Input_File(ByVal fname As String, ByVal dlgOpen As OpenFileDialog, Optional ByRef lFileError As Boolean = False)
            modSectionPropertiesData.Read_Input_File(fname, dlgOpen, lFileError)
        End Sub
        Public Function LoadSectionsListBoxByShape(ByVal shape As String, ByVal lst As ListBox, Optional ByVal reverseOrder As Boolean = False) As Integer
            Return modSectionPropertiesData.LoadSectionsListBoxByShape(shape, lst, reverseOrder)
        End Function
        Public Function LoadSectionsComboBoxByShape(ByVal shape As String, ByVal cbo As ComboBox, Optional ByVal reverseOrder As Boolean = False) As Integer
            Return modSectionPropertiesData.LoadSectionsComboBoxByShape(shape, cbo, reverseOrder)
        End Function
        Public Function SectionByID(ByVal id As String) As cSectionProperties
            Return modSectionPropertiesData.SectionByID(id)
        End Function
        Public Function ReturnSectionProperties(ByVal s As cSectionProperties) As String
            Return modSectionPropertiesData.ReturnSectionProperties(s)
        End Function
    End Class

    ''' <summary>frmMain creates one for rescaling its controls; the layout is fixed, so it holds nothing.</summary>
    Public Class cResizer
    End Class
End Namespace
