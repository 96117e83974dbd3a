''' <summary>
''' Base form that ties a form to one database row, named by TABLA, clavePK and valorPK. Reading,
''' inserting, updating and deleting that row are passed to BDInterfazLink along with the form
''' itself and an optional control. modoForm exposes the BDInterfazLink.Modo value as an Integer.
''' The protected gModificado and gGuardado flags are not used in this class.
''' </summary>
Public Class frmLinkTableBase
    Protected gModificado As Boolean
    Protected gGuardado As Boolean
    Private _modoForm As BDInterfazLink.Modo
    Private _TABLA As String
    Private _clavePK As String
    Private _valorPK As String

    Public Property modoForm() As Integer
        Get
            Return CInt(_modoForm)
        End Get
        Set(ByVal value As Integer)
            ' Any integer is cast to the enum without a range check.
            _modoForm = CType(value, BDInterfazLink.Modo)
        End Set
    End Property

    Public Property TABLA() As String
        Get
            Return _TABLA
        End Get
        Set(ByVal value As String)
            _TABLA = value
        End Set
    End Property

    Public Property clavePK() As String
        Get
            Return _clavePK
        End Get
        Set(ByVal value As String)
            _clavePK = value
        End Set
    End Property

    Public Property valorPK() As String
        Get
            Return _valorPK
        End Get
        Set(ByVal value As String)
            _valorPK = value
        End Set
    End Property

    Public Function ObtenerRegistroPorPK(Optional ByRef control As Control = Nothing) As DataTable
        ' A text key is quoted with its single quotes doubled, so O'Brien becomes
        ' clavePK='O''Brien'.
        If BDInterfazLink.ObtenerTipoPK(Me, control) = BDInterfazLink.tipoPK.varchar Then
            Return myADO.getTable(TABLA, clavePK & "='" & Replace(valorPK, "'", "''") & "'")
        Else
            Dim valorNumerico As Decimal
            ' The value is parsed with the invariant culture, so "1,234.5" gives 1234.5, and
            ' anything unparseable throws before any query runs.
            If Not Decimal.TryParse(valorPK, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, valorNumerico) Then
                Throw New ArgumentException("valorPK")
            End If
            ' Written back in invariant form, so the decimal separator is always a point.
            Return myADO.getTable(TABLA, clavePK & "=" & valorNumerico.ToString(Globalization.CultureInfo.InvariantCulture))
        End If
    End Function

    Public Function InsertarRegistro(Optional ByRef control As Control = Nothing) As Boolean
        Return BDInterfazLink.InsertarRegistro(Me, TABLA, control)
    End Function

    Public Function ActualizarRegistroPorPK(Optional ByRef control As Control = Nothing) As Boolean
        ' When no control has changed, no update is issued and success is reported.
        If BDInterfazLink.ControlesModificados(Me, control) Then
            Return BDInterfazLink.ActualizarRegistroPorPK(Me, TABLA, control)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The key to delete comes from valPK rather than the valorPK property.
    ''' </summary>
    Public Function BorrarRegistroPorPK(ByVal valPK As String, Optional ByRef control As Control = Nothing) As Boolean
        Return BDInterfazLink.BorrarRegistroPorPK(Me, TABLA, valPK, control)
    End Function
End Class
