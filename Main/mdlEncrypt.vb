Imports System.Management
Module mdlEncrypt

  'Funcion para extraer la fecha del BIOS de la placa base
  Public Function BiosPC() As String
    Dim objMOS As ManagementObjectSearcher
    Dim objMO As ManagementObject
    ' Reads the ReleaseDate property of the Win32_BIOS instances through WMI.
    objMOS = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_BIOS")

    Dim dt As New DataTable
    Dim row As DataRow
    row = dt.NewRow
    dt.Columns.Add(New DataColumn("ReleaseDate"))

    For Each objMO In objMOS.Get
      row.Item("ReleaseDate") = objMO("ReleaseDate")

      dt.Rows.Add(row)

    Next

    Dim r As DataRow
    ' Only the first row's date is returned, and Rows(0) throws when WMI returns no instance.
    r = dt.Rows(0)

    Return Convert.ToString(r("ReleaseDate"))
  End Function

  Public Function GenerarClave() As String
    Dim azar As Random
    Dim cad As String = BiosPC()
    Dim s As String

    'Instanciar random
    azar = New Random(DateTime.Now.Millisecond)

    ' Builds 25 characters: five two-character pieces of the first ten BIOS date characters, each
    ' followed by a number from 100 to 998 (Next excludes 999). comprobarClave reads the pieces
    ' back at offsets 0, 5, 10, 15 and 20.
    s = Microsoft.VisualBasic.Left(cad, 2) & Convert.ToString(azar.Next(100, 999))
    s = s & cad.Substring(2, 2) & Convert.ToString(azar.Next(100, 999))
    s = s & cad.Substring(4, 2) & Convert.ToString(azar.Next(100, 999))
    s = s & cad.Substring(6, 2) & Convert.ToString(azar.Next(100, 999))
    s = s & cad.Substring(8, 2) & Convert.ToString(azar.Next(100, 999))

    Return s
  End Function

  Public Function validaContraclave(ByVal sContraClave As String, ByVal sClave As String) As Boolean
    Dim nClave As Double
    ' Double division means the counter key must be exactly ten times the key plus 323. For
    ' example, "1323" gives (1323 - 323) / 10 = 100, which matches "100", while "1324" gives
    ' 100.1. Non-numeric text throws on Parse.
    nClave = (Integer.Parse(sContraClave) - 323) / 10
    Return (nClave = Integer.Parse(sClave))
  End Function

  Public Function comprobarClave(ByVal sClave As String) As Boolean
    Dim cad As String = BiosPC()

    If sClave = "" Then Return False

    Dim clave As String
    ' A key shorter than 22 characters throws here rather than returning False.
    clave = sClave.Substring(0, 2) & sClave.Substring(5, 2) & sClave.Substring(10, 2)
    clave = clave & sClave.Substring(15, 2) & sClave.Substring(20, 2)

    Return (clave = cad.Substring(0, 10))
  End Function

  Function cryptclue(ByVal mensaje As String, ByVal referencia As String) As String
    Dim x As Integer
    Dim clave As String = ""
    For x = 1 To Len(mensaje)
      ' Each character code is raised by a reference character picked by modd. Because x Mod
      ' length wraps to 0 and substr treats 0 as the start, with reference "abc" the characters
      ' use a, b, a, a, b, a.
      clave = clave & Chr(Asc(substr(mensaje, x, 1)) + Asc(substr(referencia, modd(x, Len(referencia)), 1)))
    Next
    Return clave
  End Function

  Function decryptclue(ByVal mensaje As String, ByVal referencia As String) As String
    Dim clave As String
    Dim x As Integer
    For x = 1 To Len(mensaje)
      ' Subtracting the same reference characters in the same order undoes cryptclue.
      clave = clave & Chr(Asc(substr(mensaje, x, 1)) - Asc(substr(referencia, modd(x, Len(referencia)), 1)))
    Next
    Return clave
  End Function

  Function modd(ByVal number1 As Object, ByVal number2 As Object)
    ' The Object parameters make this a late-bound Mod with an Object result.
    Return number1 Mod number2
  End Function

  Function substr(ByVal cadena As String, ByVal inicio As Integer, _
                  ByVal largo As Integer) As String
    If largo < 0 Then largo = largo * -1
    If inicio < 0 Then inicio = inicio * -1

    If (largo + inicio) > Len(cadena) Then largo = Len(cadena) - inicio
    If largo = 0 Then largo = 1

    ' Positions are 1-based like Mid: substr("hello", 2, 3) takes Right("hello", 4) = "ello", then
    ' Left 3 = "ell". Negative arguments are made positive, and a length of zero becomes 1.
    Return Left(Right(cadena, Len(cadena) - inicio + 1), largo)
  End Function

End Module
