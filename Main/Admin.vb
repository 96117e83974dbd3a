''' <summary>
''' Reads and changes operator accounts in TB_OPERATOR, and privilege rows in TB_OPERATOR_PRIVILEGE.
''' Each method builds SQL text by concatenation and passes it to myADO.getSQL for queries or
''' myADO.RunSQL for changes. Text values are embedded with every single quote doubled. Ids that
''' arrive as strings are reparsed by ValorEntero before they are inserted, while Integer arguments
''' are appended directly. getMD5 is a standalone helper that no other method here calls.
''' </summary>
Public Class Admin

    Public Shared Function ComprobarLoginPass(ByVal login As String, ByVal pass As String) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1"
        sSQL &= " FROM TB_OPERATOR"
        ' Doubling each single quote keeps login and pass inside their SQL string literals; pass
        ' is compared as given with the stored sPassword, and no hashing is applied here.
        sSQL &= " WHERE sUserID = '" & Replace(login, "'", "''") & "'"
        sSQL &= " AND sPassword='" & Replace(pass, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        ' Exactly one matching row is required, so both no match and two operators with the same
        ' credentials return False.
        If TablaRes.Rows.Count = 1 Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Reparses a numeric id so only a whole number reaches the SQL text: " -42 " becomes "-42",
    ''' while empty, non-digit, group-separated or out-of-Long-range input throws instead of being
    ''' concatenated.
    ''' </summary>
    Private Shared Function ValorEntero(ByVal valor As String) As String
        Return Long.Parse(valor.Trim(), System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Shared Function ExisteUsuarioAdmin(ByVal nUserIdn As String) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE nUserIdn=" & ValorEntero(nUserIdn)

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count = 1 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function ExisteUsuarioAdminPorNombre(ByVal sUserID As String) As Boolean
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT 1"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE sUserID = '" & Replace(sUserID, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        If TablaRes.Rows.Count = 1 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function CargarUsuarioAdmin(ByVal nUserIdn As String) As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        ' Returns an empty table when no operator has that id, so callers must check Rows.Count
        ' before reading sUserId.
        sSQL = "SELECT sUserId"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE nUserIdn=" & ValorEntero(nUserIdn)

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function AñadirUsuarioAdmin(ByVal sUserId As String, ByVal sPassword As String, ByVal nUserIdn As String, ByVal nPrivilegeIdn As Integer) As Boolean
        Dim sSQL As String

        sSQL = "INSERT INTO TB_OPERATOR(sUserId,sPassword,nUserIdn,nPrivilegeIdn)"
        ' nPrivilegeIdn is an Integer and is appended directly; the password is stored exactly as
        ' passed in.
        sSQL &= " VALUES('" & Replace(sUserId, "'", "''") & "','" & Replace(sPassword, "'", "''") & "'," & ValorEntero(nUserIdn) & "," & nPrivilegeIdn & ")"

        Return myADO.RunSQL(sSQL)
    End Function

    ''' <summary>
    ''' ASCII encoding turns any non-ASCII character into '?' before hashing. Each of the 16 hash
    ''' bytes is written as two lowercase hex digits, so the result is always 32 characters; byte 10
    ''' becomes "0a".
    ''' </summary>
    Public Shared Function getMD5(ByVal pass As String) As String
        Dim provider As System.Security.Cryptography.MD5CryptoServiceProvider = New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encoding As New System.Text.ASCIIEncoding

        Dim output As Text.StringBuilder = New Text.StringBuilder

        Dim hash As Byte() = provider.ComputeHash(encoding.GetBytes(pass))
        For c As Integer = 0 To hash.Length - 1
            output.AppendFormat("{0:x2}", hash(c))
        Next
        Return output.ToString
    End Function

    Public Shared Function CargarGridAdmin() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT O.sUserId, O.sPassword, OP.sName, O.especial"
        ' The LEFT JOIN keeps operators whose privilege id has no matching row, giving them a null
        ' sName.
        sSQL &= " FROM TB_OPERATOR O LEFT JOIN TB_OPERATOR_PRIVILEGE OP"
        sSQL &= " ON O.nPrivilegeIdn = OP.nPrivilegeIdn"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function CargarComboAdmin() As DataTable
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nPrivilegeIdn, sDescription"
        sSQL &= " FROM TB_OPERATOR_PRIVILEGE"

        TablaRes = myADO.getSQL(sSQL)

        Return TablaRes
    End Function

    Public Shared Function CargarRol(ByVal sUserId As String) As Integer
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nPrivilegeIdn"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE sUserId = '" & Replace(sUserId, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        ' Throws when no operator has that sUserId, because Rows(0) is read without a count check;
        ' with duplicates the first row wins.
        Return CType(TablaRes.Rows(0)(0), Integer)
    End Function

    Public Shared Function CargarIdUsuario(ByVal sUserId As String) As Integer
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT nUserIdn"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE sUserId = '" & Replace(sUserId, "'", "''") & "'"

        TablaRes = myADO.getSQL(sSQL)

        Return CType(TablaRes.Rows(0)(0), Integer)
    End Function

    Public Shared Function ObtenerUserId(ByVal nUserIdn As Integer) As String
        Dim TablaRes As DataTable
        Dim sSQL As String

        sSQL = "SELECT sUserID"
        sSQL &= " FROM TB_OPERATOR"
        sSQL &= " WHERE nUserIdn = " & nUserIdn

        TablaRes = myADO.getSQL(sSQL)

        ' Unlike CargarRol and CargarIdUsuario, a missing operator yields an empty string rather
        ' than an exception.
        If TablaRes.Rows.Count = 0 Then Return ""
        Return TablaRes.Rows(0)("sUserID").ToString
    End Function

    Public Shared Function eliminarUser(ByVal nUserIdn As Integer) As Boolean
        Dim sSQL As String

        sSQL = "DELETE FROM TB_OPERATOR"
        sSQL &= " WHERE nUserIdn = " & nUserIdn

        Return myADO.RunSQL(sSQL)
    End Function

End Class
