' Data-bound controls of the record forms: each names its column (BDCampo) and type (BDTipo); Main's BDInterfazLink reads and writes them.
Public Class All
    Public Enum tBDTipo
        tBTexto = 0
        tBNumero = 1
        tBBoolean = 2
        tPrimaryKey = 3
    End Enum
End Class

Public Class tbBD
    Inherits TextBox
    Public Property BDCampo As String
    Public Property BDTipo As All.tBDTipo
    Public Property BDValue As Object
    Public Property BDAllowNull As Boolean
    Public Property BDAutonumeric As Boolean
    Public Property BDValidated As Boolean = True
    Public Property BDValorModificado As Boolean
    ' Written when the box is empty; "NULL" stands for SQL NULL.
    Public Property BDDefaultValue As String
    Public Property ValueFiltroBD As Object
    Public Property BackColorEnter As Color = SystemColors.Window
    Public Property BackColorLeave As Color = SystemColors.Window

    ' Any change of Text, by the user or by code, marks the box as modified.
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        BDValorModificado = True
        MyBase.OnTextChanged(e)
    End Sub

    ' Set before the form's own Validated handlers run.
    Protected Overrides Sub OnValidated(e As EventArgs)
        BDValidated = BDAllowNull OrElse Text.Trim() <> ""
        MyBase.OnValidated(e)
    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)
        BackColor = BackColorEnter
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        BackColor = BackColorLeave
        MyBase.OnLeave(e)
    End Sub
End Class

' Bound through SelectedValue.
Public Class cmbBD
    Inherits ComboBox
    Public Property BDCampo As String
    Public Property BDTipo As All.tBDTipo
    Public Property BDValue As Object
End Class

' Bound through Checked.
Public Class chkBD
    Inherits CheckBox
    Public Property BDCampo As String
    Public Property BDTipo As All.tBDTipo
    Public Property BDValue As Object
End Class
