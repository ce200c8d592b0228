<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test builds and shows a new FBase, drives it only through controls looked up by name in
''' its Controls collection, and disposes it with Using. A renamed control therefore fails at run
''' time, with a null or cast error, not at compile time.
''' </summary>
Public Class FBaseTests

    ''' <summary>
    ''' A header line and three data rows, separated by semicolons and each ending in LF. The tests
    ''' expect exactly three table rows, so the trailing LF must not become an empty row. Column 1
    ''' of row 1 is "Bruno".
    ''' </summary>
    Private Const Liste As String = "Codigo;Nombre;Ciudad" & vbLf & "A01;Ana;Madrid" & vbLf & "B02;Bruno;Sevilla" & vbLf & "C03;Carmen;Valencia" & vbLf

    Private Shared Sub Pulsar(Ventana As FBase, Boton As String)
        ' CType throws if the named control is not a Button. PerformClick raises Click at once,
        ' before returning, so the assertions after it see the handler's result.
        CType(Ventana.Controls(Boton), Button).PerformClick()
    End Sub

    ' Writes Contenido to a new temporary file, types its path into the field and presses Cargar.
    Private Shared Sub Cargar(Ventana As FBase, Contenido As String)
        ' GetTempFileName creates an empty file and returns its path, so each call loads from a
        ' distinct file.
        Dim Fichero = Path.GetTempFileName()
        File.WriteAllText(Fichero, Contenido)
        Ventana.Controls("TBFichDatos").Text = Fichero
        Pulsar(Ventana, "BCargarDatos")
    End Sub

    Private Shared Function Grid(Ventana As FBase) As DataGridView
        Return CType(Ventana.Controls("DGVLista"), DataGridView)
    End Function

    ' Raises one of the grid's events as Windows Forms does, through its protected On... method.
    Private Shared Sub Lanzar(Ventana As FBase, Metodo As String, Argumentos As EventArgs)
        ' The argument array must match the single parameter of the On... method. A name with
        ' several overloads would make GetMethod throw.
        GetType(DataGridView).GetMethod(Metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid(Ventana), {Argumentos})
    End Sub

    ' Answers every message box that opens while it runs, and keeps their texts.
    Private Class Contestador
        Implements IDisposable
        ''' <summary>
        ''' A Tick handler is what WithEvents attaches here, and it runs on the UI thread's message
        ''' loop. A modal message box keeps pumping that loop, so ticks still arrive while
        ''' MessageBox.Show is blocking the test.
        ''' </summary>
        Private WithEvents Reloj As New Timer With {.Interval = 50}
        Private ReadOnly Respuesta As DialogResult
        ''' <summary>
        ''' Texts are added in the order the boxes are found. Only boxes opened between construction
        ''' and Dispose are seen.
        ''' </summary>
        Public ReadOnly Textos As New List(Of String)

        Public Sub New(Respuesta As DialogResult)
            Me.Respuesta = Respuesta
            Reloj.Start()
        End Sub

        Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
            ' ToArray copies the list first, because answering a box can close it and change
            ' OpenForms during the loop.
            For Each Dialogo As Form In Application.OpenForms.Cast(Of Form).ToArray()
                Dim Campo = Dialogo.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' Only forms with a non-public field of this name count as message boxes. A box
                ' whose DialogResult is already set is skipped, so a box that is still closing is
                ' not recorded twice.
                If Campo IsNot Nothing AndAlso Dialogo.DialogResult = DialogResult.None Then
                    Textos.Add(CStr(Campo.GetValue(Dialogo)))
                    ' Setting DialogResult on a modal form ends its modal loop, so the waiting
                    ' Show call returns Respuesta.
                    Dialogo.DialogResult = Respuesta
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Reloj.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub LoadShowsTheDefaultPath()
        Using Ventana As New FBase
            ' Show raises Load, which is where the default path is expected to appear.
            Ventana.Show()
            Assert.Equal("D:\Tmp\DGVEvvorioOK\Datos\Liste.csv", Ventana.Controls("TBFichDatos").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CargarShowsTheListInEveryControlAndReplacesIt()
        Using Ventana As New FBase
            Ventana.Show()
            Ventana.Controls("TBFichDatos").Text = ""
            Pulsar(Ventana, "BCargarDatos")
            ' With an empty path, pressing Cargar must leave the grid unbound.
            Assert.Null(Grid(Ventana).DataSource)

            ' Loading a four-column file and then Liste checks that the second load replaces the
            ' columns rather than adding to them.
            Cargar(Ventana, "X;Y;Z;W" & vbLf & "1;2;3;4" & vbLf)
            Cargar(Ventana, Liste)
            Assert.Equal({"Codigo", "Nombre", "Ciudad"}, Grid(Ventana).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            ' The grid indexer takes (column, row), so (1, 1) is Nombre in the second row.
            Assert.Equal("Bruno", Grid(Ventana)(1, 1).Value)
            Assert.Equal(3, CType(Grid(Ventana).DataSource, DataTable).Rows.Count)
            ' After a load, every column control must show the first row.
            Assert.Equal("A01", Ventana.Controls("CBCol0").Text)
            Assert.Equal("Madrid", Ventana.Controls("TBCol2").Text)
            Dim Lista1 = CType(Ventana.Controls("LBCol1"), ListBox)
            ' GetItemText compares the displayed texts, whatever type the list items have.
            Assert.Equal({"Ana", "Bruno", "Carmen"}, Enumerable.Range(0, Lista1.Items.Count).Select(Function(i) Lista1.GetItemText(Lista1.Items(i))))
        End Using
    End Sub

    <Fact>
    Public Sub RegistrarWritesTheTableBackToTheFileInTheField()
        Using Ventana As New FBase
            Ventana.Show()
            ' A fresh GUID name cannot exist yet. Registering with no table loaded must not create
            ' the file.
            Dim Vacio = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
            Ventana.Controls("TBFichDatos").Text = Vacio
            Pulsar(Ventana, "BRegistrarDatos")
            Assert.False(File.Exists(Vacio))

            Cargar(Ventana, Liste)
            ' The edit goes straight into the bound DataTable. The file written must hold the
            ' current values, with the header first.
            CType(Grid(Ventana).DataSource, DataTable).Rows(1)("Nombre") = "Berta"
            Dim Destino = Path.GetTempFileName()
            Ventana.Controls("TBFichDatos").Text = Destino
            Pulsar(Ventana, "BRegistrarDatos")
            Assert.Equal({"Codigo;Nombre;Ciudad", "A01;Ana;Madrid", "B02;Berta;Sevilla", "C03;Carmen;Valencia"}, File.ReadAllLines(Destino))
        End Using
    End Sub

    <Fact>
    Public Sub LecturaCircularMovesEveryControlAndWraps()
        Using Ventana As New FBase
            Ventana.Show()
            Pulsar(Ventana, "BSiguiente")
            ' With nothing loaded, moving leaves the controls empty.
            Assert.Equal("", Ventana.Controls("TBCol2").Text)

            Cargar(Ventana, Liste)
            ' Trace of the circular reading: from row 0, Anterior wraps to row 2 (Valencia).
            ' Siguiente then wraps to row 0 (Madrid) and goes on to row 1 (Sevilla). Ultimo goes
            ' to 2, Anterior back to 1, and Primero to 0.
            Pulsar(Ventana, "BAnterior")
            Assert.Equal("C03", Ventana.Controls("CBCol0").Text)
            Assert.Equal(2, CType(Ventana.Controls("LBCol1"), ListBox).SelectedIndex)
            Assert.Equal("Valencia", Ventana.Controls("TBCol2").Text)
            Assert.Equal(2, Grid(Ventana).CurrentCell.RowIndex)
            Pulsar(Ventana, "BSiguiente")
            Assert.Equal("Madrid", Ventana.Controls("TBCol2").Text)
            Pulsar(Ventana, "BSiguiente")
            Assert.Equal("Sevilla", Ventana.Controls("TBCol2").Text)
            Pulsar(Ventana, "BUltimo")
            Assert.Equal("Valencia", Ventana.Controls("TBCol2").Text)
            Pulsar(Ventana, "BAnterior")
            Assert.Equal("Sevilla", Ventana.Controls("TBCol2").Text)
            Pulsar(Ventana, "BPrimero")
            Assert.Equal("Madrid", Ventana.Controls("TBCol2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CellClickShowsTheRowIndex()
        Using Ventana As New FBase
            Ventana.Show()
            Cargar(Ventana, Liste)
            ' The arguments are (column 1, row 2). TBIndex must show the row, "2", not the column.
            Lanzar(Ventana, "OnCellClick", New DataGridViewCellEventArgs(1, 2))
            Assert.Equal("2", Ventana.Controls("TBIndex").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheCellValueButNotForAHeader()
        Using Ventana As New FBase
            Ventana.Show()
            Cargar(Ventana, Liste)
            Using Respuestas As New Contestador(DialogResult.OK)
                ' The arguments are (column 2, row 1), which is the cell "Sevilla".
                Lanzar(Ventana, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(2, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
                ' Mono's grid reads the cell before it raises the event, so a header goes to the window's handler itself.
                GetType(FBase).GetMethod("DGVLista_CellMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ventana, {Grid(Ventana), New DataGridViewCellMouseEventArgs(0, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
                ' The header call has row -1, and it must open no box, so only one text is
                ' expected.
                Assert.Equal({"Sevilla"}, Respuestas.Textos)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditOfTheFirstCellFindsARepeat()
        Using Ventana As New FBase
            Ventana.Show()
            Cargar(Ventana, Liste)
            Using Respuestas As New Contestador(DialogResult.OK)
                ' Row 1 is edited first, to the same value as row 2, yet exactly one box is
                ' expected. So that edit must stay silent, and only the edit of cell (0, 0) may
                ' report.
                For Each Celda In {Grid(Ventana)(0, 1), Grid(Ventana)(0, 0)}
                    Grid(Ventana).CurrentCell = Celda
                    ' BeginEdit(True) selects the whole text, setting EditingControl.Text replaces
                    ' it, and EndEdit commits the change as typing would.
                    Grid(Ventana).BeginEdit(True)
                    Grid(Ventana).EditingControl.Text = "C03"
                    Grid(Ventana).EndEdit()
                Next
                Assert.Equal({"Encontrar"}, Respuestas.Textos)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAndCancelStays()
        Using Ventana As New FBase
            Ventana.Show()
            Cargar(Ventana, Liste)
            Dim Tabla = CType(Grid(Ventana).DataSource, DataTable)
            ' This leaves the table with a pending change, which GetChanges reports as not
            ' Nothing.
            Tabla.Rows(0)("Ciudad") = "Toledo"
            Using Respuestas As New Contestador(DialogResult.Cancel)
                ' BFin and Close each must ask once, and each is answered Cancel, giving two
                ' texts.
                Pulsar(Ventana, "BFin")
                Ventana.Close()
                Assert.Equal(2, Respuestas.Textos.Count)
                Assert.All(Respuestas.Textos, Sub(Texto) Assert.StartsWith("Modifcaciones no registardas", Texto))
            End Using
            ' Cancel keeps the window open and must not accept or discard the pending change.
            Assert.True(Ventana.Visible)
            Assert.NotNull(Tabla.GetChanges)
        End Using
    End Sub

End Class
