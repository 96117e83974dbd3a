Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports Main

' Job 10: importing employees from a CSV file through frmImport, as Employees' "Importar" opens it.
' The wizard reads dates with the current culture (CDate), so the tests run under es-ES and write 15/03/2024.
Public Class ImportTests
    Implements IDisposable
    ''' <summary>
    ''' Six hex characters of a new GUID make this instance's file, employee names, filter and
    ''' mapping names unique, so tests do not collide in the shared database.
    ''' </summary>
    Private ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    Private ReadOnly Csv As String = Path.Combine(Path.GetTempPath(), "import" & Id & ".csv")
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the culture in force
    ''' before es-ES is set, for Dispose to restore.
    ''' </summary>
    Private ReadOnly Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        TestEnv.ConectarWS()
        TestEnv.ConectarBD()
        ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local
        ConfigApp.CodCliente = "IMPORTAR" : ConfigApp.NumeroEjecuciones = 3
        Aplicacion.Rol = Aplicacion.roles.administrador
        Pantalla.Respuesta = DialogResult.Yes
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test to restore the thread's culture and remove the CSV;
    ''' File.Delete raises no error when the file was never written.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = Cultura
        File.Delete(Csv)
    End Sub

    <Fact>
    Public Sub ACsvOfEmployeesArrivesInTheEmployeesGridAndItsSavedMappingLoadsBack()
        ' The first header, Nombre, is not a field name, so its mapping is picked by hand below;
        ' the second and third employees have an empty start date.
        File.WriteAllLines(Csv, {"Nombre;sEmail;nStartDate", Id & " Ana Ruiz;ana" & Id & "@example.com;15/03/2024",
                                 Id & " José Peña;jose" & Id & "@example.com;", Id & " Luis Gil;luis" & Id & "@example.com;"})
        Dim main = Empleados()
        Dim previa = 0
        Pantalla.Mensajes.Clear()
        ' Every modal form reaches this one handler, told apart by type. The column picker and
        ' save dialogs open from inside the wizard's steps, where Pantalla's timer keeps ticking
        ' in their modal loops.
        Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                          Sub(f)
                              If TypeOf f Is frmImportSelectColumna Then
                                  Dim s = CType(f, frmImportSelectColumna)
                                  s.cmbCampos.SelectedItem = "Nombre"
                                  s.btnOk.PerformClick()
                              ElseIf TypeOf f Is frmImportGuardarConfig Then
                                  Dim g = CType(f, frmImportGuardarConfig)
                                  g.tbNombre.Text = "Empleados " & Id
                                  g.btnOK.PerformClick()
                              Else
                                  Dim imp = CType(f, frmImport)
                                  imp.tbRutaCSV.Text = Csv
                                  imp.chkCampos.Checked = True
                                  ' With the header box checked, the preview holds only the three
                                  ' data rows.
                                  previa = imp.dgvImport.Rows.Count
                                  imp.btnSiguienteTbp1.PerformClick()
                                  ' OnCellClick is protected, so it is called by reflection. A
                                  ' click on column 2 of the first mapping row opens the column
                                  ' picker for the CSV's first column.
                                  GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(imp.dgvCampos, {New DataGridViewCellEventArgs(2, 0)})
                                  ' Guardar opens the save dialog, answered above with the
                                  ' mapping's name; importing then reports success, and Cancel
                                  ' closes the wizard.
                                  imp.btnGuardarTbp2.PerformClick()
                                  imp.btnSiguienteTbp2.PerformClick()
                                  imp.btnImportarTbp3.PerformClick()
                                  imp.btnCancelarTbp3.PerformClick()
                              End If
                          End Sub)
        Assert.Equal(3, previa)
        ' Exactly two messages are expected, in order: the save and then the import.
        Assert.Equal({LANG.GetTextoLang("sMsgGuardarOK"), LANG.GetTextoLang("sMsgImportOK")}, Pantalla.Mensajes)
        Dim ana = Fila("SELECT sEmail, nStartDate FROM TB_USER WHERE sUserName = @p0", Id & " Ana Ruiz")
        ' Under es-ES the text 15/03/2024 is read as 15 March.
        Assert.Equal({"ana" & Id & "@example.com", "15/03/2024"}, {CStr(ana(0)), CDate(ana(1)).ToString("dd/MM/yyyy")})
        Dim jose = Fila("SELECT sEmail, nStartDate FROM TB_USER WHERE sUserName = @p0", Id & " José Peña")
        Assert.Equal("jose" & Id & "@example.com", jose(0))
        ' An empty date cell is stored as NULL rather than failing its row.
        Assert.True(IsDBNull(jose(1)))
        ' Grid order is not asserted, so the names are sorted first.
        Assert.Equal({Id & " Ana Ruiz", Id & " José Peña", Id & " Luis Gil"},
                     main.fUsuarios.dgvUsuarios.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(x) x))
        ' An employee imported without a start date opens in the editor.
        Dim grid = main.fUsuarios.dgvUsuarios, editado As String = Nothing
        Dim filaJose = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = Id & " José Peña").Index
        Pantalla.Ejecutar(Sub()
                              ' Pulsar selects the row first, since Edit works on the clicked
                              ' employee.
                              Pulsar(grid, 1, filaJose)
                              main.fUsuarios.tsbEdit.PerformClick()
                          End Sub,
                          Sub(f)
                              editado = CType(f, frmUsuariosMod).tbNombre.Text
                              f.Close()
                          End Sub)
        Assert.Equal(Id & " José Peña", editado)

        Dim cargada As String() = Nothing
        Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                          Sub(f)
                              Dim imp = CType(f, frmImport)
                              ' Choosing the saved mapping reloads the path, header flag, preview
                              ' and each column's field.
                              imp.cmbConfiguracion.SelectedValue = "Empleados " & Id
                              cargada = {imp.tbRutaCSV.Text, CStr(imp.chkCampos.Checked), CStr(imp.dgvImport.Rows.Count)}.Concat(
                                        imp.dgvCampos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value))).ToArray()
                              imp.btnCancelarTbp1.PerformClick()
                          End Sub)
        ' The first column maps to Nombre, the pick made by hand in the first run.
        Assert.Equal({Csv, "True", "3", "Nombre", "sEmail", "nStartDate"}, cargada)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheEmployeeLimitStopsTheImportAndAFullPlanRefusesIt()
        ' Headers that are field names map themselves, so no picker opens.
        File.WriteAllLines(Csv, {"sUserName;sEmail", Id & " Uno;u@example.com", Id & " Dos;d@example.com", Id & " Tres;t@example.com"})
        Dim main = Empleados()
        ' With a cap of two, the import stops once it is reached.
        ConfigApp.MaxEmpleados = 2
        Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                          Sub(f)
                              Dim imp = CType(f, frmImport)
                              imp.tbRutaCSV.Text = Csv
                              imp.chkCampos.Checked = True
                              imp.btnSiguienteTbp1.PerformClick()
                              imp.btnSiguienteTbp2.PerformClick()
                              imp.btnImportarTbp3.PerformClick()
                              imp.btnCancelarTbp3.PerformClick()
                          End Sub)
        ' Two of the three employees got in; the third was not stored.
        Assert.Equal(2, main.fUsuarios.dgvUsuarios.Rows.Count)
        Assert.Null(Fila("SELECT 1 FROM TB_USER WHERE sUserName = @p0", Id & " Tres"))

        ' With the cap reached the wizard must not open at all; the handler would record it if it
        ' did.
        Dim abierto = False
        Pantalla.Mensajes.Clear()
        Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                          Sub(f)
                              abierto = True
                              f.Close()
                          End Sub)
        Assert.False(abierto)
        Assert.StartsWith("No puede importar más empleados", Pantalla.UltimoMensaje())
        main.Dispose()
    End Sub

    <Fact>
    Public Sub APipeSeparatedCsvSkipsARowWithAnUnreadableDateAndItsMappingLoadsAfterTheCsvGainsAColumn()
        ' The file is pipe-separated, and the second row's date cannot be read as a date.
        File.WriteAllLines(Csv, {"sUserName|sEmail|nStartDate", Id & " Ana|ana@example.com|15/03/2024",
                                 Id & " Bea|bea@example.com|pendiente", Id & " Carlos|carlos@example.com|01/04/2024"})
        Dim main = Empleados()
        Try
            ' The cap is shared static state, and another test may have left it at two.
            ConfigApp.MaxEmpleados = 99999
            Dim columnas As String() = Nothing
            Pantalla.Mensajes.Clear()
            Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                              Sub(f)
                                  If TypeOf f Is frmImportGuardarConfig Then
                                      Dim g = CType(f, frmImportGuardarConfig)
                                      g.tbNombre.Text = "Barras " & Id
                                      g.btnOK.PerformClick()
                                  Else
                                      Dim imp = CType(f, frmImport)
                                      imp.tbRutaCSV.Text = Csv
                                      ' The separator is set before the header box is checked, so
                                      ' the preview splits on the pipe; the column names read
                                      ' below show it did.
                                      imp.tbSeparador.Text = "|"
                                      imp.chkCampos.Checked = True
                                      columnas = imp.dgvImport.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name).ToArray()
                                      imp.btnSiguienteTbp1.PerformClick()
                                      imp.btnGuardarTbp2.PerformClick()
                                      imp.btnSiguienteTbp2.PerformClick()
                                      imp.btnImportarTbp3.PerformClick()
                                      imp.Close()
                                  End If
                              End Sub)
            Assert.Equal({"sUserName", "sEmail", "nStartDate"}, columnas)
            ' A failed row turns the final message into the KO text.
            Assert.Equal({LANG.GetTextoLang("sMsgGuardarOK"), LANG.GetTextoLang("sMsgImportKO")}, Pantalla.Mensajes)
            ' The unreadable row is skipped, while the row after it is still imported.
            Assert.Null(Fila("SELECT 1 FROM TB_USER WHERE sUserName = @p0", Id & " Bea"))
            Assert.Equal("01/04/2024", CDate(Fila("SELECT nStartDate FROM TB_USER WHERE sUserName = @p0", Id & " Carlos")(0)).ToString("dd/MM/yyyy"))

            ' The CSV gains a fourth column that the saved mapping does not know.
            File.WriteAllLines(Csv, {"sUserName|sEmail|nStartDate|Notas", Id & " Dani|dani@example.com|02/05/2024|nueva"})
            Dim cargada As String() = Nothing
            Pantalla.Ejecutar(Sub() main.fUsuarios.ToolStripButton2.PerformClick(),
                              Sub(f)
                                  Dim imp = CType(f, frmImport)
                                  ' An error of the load is kept as the result, so the wizard still closes.
                                  Try
                                      imp.cmbConfiguracion.SelectedValue = "Barras " & Id
                                      cargada = imp.dgvCampos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
                                  Catch ex As Exception
                                      cargada = {ex.Message}
                                  End Try
                                  imp.btnCancelarTbp1.PerformClick()
                              End Sub)
            ' The saved mapping still loads, and the new column is marked as not used.
            Assert.Equal({"sUserName", "sEmail", "nStartDate", LANG.GetTextoLang("dgrNoUsar")}, cargada)
        Finally
            ' The main window is disposed even when an assertion fails.
            main.Dispose()
        End Try
    End Sub

    ''' <summary>The main window's Employees screen, its grid narrowed to this test's employees.</summary>
    Private Function Empleados() As frmMain
        Dim main As New frmMain
        Pantalla.Ejecutar(Sub() main.Show())
        ' Filtering on Id shows only the employees this test created.
        main.fUsuarios.tbFiltro.Text = Id
        Return main
    End Function
End Class
