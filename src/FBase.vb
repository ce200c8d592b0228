Option Explicit On
Imports System.IO

Public Class FBase
    Dim Carpeta As String                       ' Répertoire des données
    Dim NombreFicheroDatos As String = "Liste.csv"
    Dim NombreYRutaFicheroDatos As String
    Dim FichierALire As StreamReader
    Dim FichierAEcrire As StreamWriter
    Dim LineaTMP As String
    Dim SeparadorSplit() As Char = ";"
    Dim DttTMP() As String
    Dim Lista As DataTable
    Dim IndexActuel As Integer


    Private Sub FBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Carpeta = "D:\Tmp\DGVEvvorioOK\Datos\"
        TBFichDatos.Text = Carpeta & NombreFicheroDatos

        'Gestion del selecteur mediante flechas
        IndexActuel = -1                                        ' Vide le selecteur

        ' Cargar and Registrar take the path from TBFichDatos again each time they are pressed.
        NombreYRutaFicheroDatos = TBFichDatos.Text

        '' Gestion del DGV
        DGVLista.AllowUserToAddRows = True                      ' Extend datagridview en ajouter une ligne
        DGVLista.AllowUserToOrderColumns = False                ' On ne permet pas à l'utilisateur d'ordonne lui meme
        DGVLista.ColumnHeadersVisible = True                    ' Visibilite des noms de colonnes
        DGVLista.RowHeadersVisible = False                      ' Pas de col pour l'enregistrement courante
        DGVLista.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells     ' Taille des colonnes vers leur contenu
        DGVLista.MultiSelect = False                            ' Enregistrement unique
        DGVLista.SelectionMode = DataGridViewSelectionMode.FullRowSelect            ' Ligne complete, une par une
        DGVLista.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells           ' Taille des enregistrements vers leur contenu
    End Sub

    Private Sub BFin_Click(sender As Object, e As EventArgs) Handles BFin.Click
        'Proteger des sauvegardes
        If Lista IsNot Nothing Then
            ' GetChanges is Nothing when no row was added, changed or deleted since the last
            ' AcceptChanges, so only user edits raise the prompt.
            If Lista.GetChanges IsNot Nothing Then
                Dim Question As DialogResult
                Question = MessageBox.Show("Modifcaciones no registardas" & vbCr & "Registrar ahora ?", "Atencion", MessageBoxButtons.YesNoCancel)
                If Question = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf Question = Windows.Forms.DialogResult.Yes Then
                    BRegistrarDatos_Click(Me, Nothing)
                End If
            End If
        End If

        End

    End Sub

    ''' <summary>
    ''' Closing the window runs the same save prompt as the exit button; BFin_Click returns only
    ''' on Cancel, which keeps the window open.
    ''' </summary>
    Private Sub FBase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        BFin_Click(Me, Nothing)
        e.Cancel = True
    End Sub

    Private Sub BorrarDatos()
        Try
            ' On the first load Lista is Nothing; the exception is swallowed so the controls below
            ' are still unbound.
            Lista.Clear()
            Lista.Dispose()
        Catch
        End Try

        DGVLista.DataSource = Nothing
        CBCol0.DataSource = Nothing
        LBCol1.DataSource = Nothing
        ' Each load adds a new Text binding, and a second binding on the same property would
        ' throw, so the old one is removed here.
        TBCol2.DataBindings.Clear()

    End Sub

    Private Sub BCargarDatos_Click(sender As Object, e As EventArgs) Handles BCargarDatos.Click
        'Proteger de un error
        If TBFichDatos.Text = String.Empty Then Exit Sub
        NombreYRutaFicheroDatos = TBFichDatos.Text

        '' Suprime eventuel lista
        BorrarDatos()

        '' Entree-sortie
        Try
            FichierALire = New StreamReader(NombreYRutaFicheroDatos, System.Text.Encoding.Default)

            ' Lecture del Reader para leer los datos
            Lista = New DataTable
            ' The first line holds the column names; each later line must have no more fields than it.
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)                               ' Lectura de los nombres de los campos

            Dim col As Integer
            For col = 0 To DttTMP.Count - 1
                Lista.Columns.Add(DttTMP(col))
            Next

            ''' Lectura de los datos, linea x linea.
            While FichierALire.Peek <> -1           ' Peek indica finde fichero
                LineaTMP = FichierALire.ReadLine
                DttTMP = (LineaTMP.Split(SeparadorSplit))
                Lista.Rows.Add(DttTMP)              ' Metre a fil d'actu de la ListeTMP en LISTA
            End While
        Catch ex As Exception
            ' A missing or empty file, or a line with more fields than the header, loads nothing: the
            ' half-read list is dropped so that neither Registrar nor the exit prompt writes it over the file.
            Lista = Nothing
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            '' FIN
            ' FichierALire is still Nothing when the first file to load could not be opened.
            If FichierALire IsNot Nothing Then
                FichierALire.Close()
                FichierALire.Dispose()
            End If
        End Try

        'Cierra ciclos
        Lista.AcceptChanges()
        'Datos a la DGV
        AfficheData()
    End Sub

    Private Sub BRegistrarDatos_Click(sender As Object, e As EventArgs) Handles BRegistrarDatos.Click
        '' Verifica desde fichero configuracion
        If TBFichDatos.Text = String.Empty OrElse Lista Is Nothing Then Exit Sub
        NombreYRutaFicheroDatos = TBFichDatos.Text

        ' Escritura del nombre de los campos
        ' False overwrites the whole file.
        FichierAEcrire = New StreamWriter(NombreYRutaFicheroDatos, False, System.Text.Encoding.Default)
        Try
            LineaTMP = ""
            Dim col As Integer
            For col = 0 To Lista.Columns.Count - 1
                ' Fields are joined with ";" and no trailing separator, e.g. "A;B;C".
                LineaTMP &= Lista.Columns(col).ColumnName & IIf(col < Lista.Columns.Count - 1, SeparadorSplit, "")
            Next
            FichierAEcrire.WriteLine(LineaTMP)

            ' Escritura de los datos
            Dim lin As Integer
            ' Only table rows are written; the grid's placeholder row is not in Lista, and deleted rows
            ' stay in it until AcceptChanges below.
            For lin = 0 To Lista.Rows.Count - 1
                If Lista.Rows(lin).RowState = DataRowState.Deleted Then Continue For
                LineaTMP = ""
                For col = 0 To Lista.Columns.Count - 1
                    LineaTMP &= Lista.Rows(lin).Item(col) & IIf(col < Lista.Columns.Count - 1, SeparadorSplit, "")
                Next
                FichierAEcrire.WriteLine(LineaTMP)
            Next
        Finally
            '' FIN
            FichierAEcrire.Close()
            FichierAEcrire.Dispose()
        End Try
        ' The changes count as saved only once the file is written, so a failed save still raises the exit prompt.
        Lista.AcceptChanges()
    End Sub


    Private Sub DGVLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVLista.CellClick
        'Gestion del selecteur mediante flechas
        IndexActuel = e.RowIndex()
        TBIndex.Text = IndexActuel
    End Sub

    Private Sub AfficheData()
        ' Leer datos para la DGV
        ' Under Mono, sizing each column as it is bound throws (the new-row placeholder lacks its cell),
        ' so the columns are sized once the whole table is bound.
        DGVLista.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DGVLista.DataSource = Lista
        DGVLista.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' TMP Hacer combo con datos de col 0
        CBCol0.DataSource = Lista
        ' The table needs at least three columns, or Columns(1) or Columns(2) throws.
        CBCol0.DisplayMember = Lista.Columns(0).ColumnName
        CBCol0.AutoCompleteMode = AutoCompleteMode.Suggest
        CBCol0.AutoCompleteSource = AutoCompleteSource.ListItems

        ' TMP Hacer ListBox con datos de col 1
        LBCol1.DataSource = Lista
        LBCol1.DisplayMember = Lista.Columns(1).ColumnName

        ' TMP Hacer TextBox con datos de col 2
        TBCol2.DataBindings.Add("Text", Lista, Lista.Columns(2).ColumnName)

    End Sub

    Private Sub LecturaCircular_Click(sender As Object, e As EventArgs) Handles BPrimero.Click, BAnterior.Click, BSiguiente.Click, BUltimo.Click
        ' On verifique qu'il y a du donnees
        If Lista IsNot Nothing AndAlso Lista.Rows.Count > 0 Then
            ' On instancie un contexte cyclique
            Dim ContextoCiclico As BindingManagerBase = BindingContext(Lista)
            ' On bifurque la methode selon le bouton actionne
            Select Case sender.Name
                Case Is = "BPrimero"
                    ContextoCiclico.Position = 0
                Case Is = "BAnterior"
                    ' Stepping wraps around: with 5 rows, Anterior at position 0 goes to 4, and
                    ' Siguiente at 4 goes back to 0.
                    If ContextoCiclico.Position = 0 Then                ' Si c'est le premier, on va au dernier
                        ContextoCiclico.Position = ContextoCiclico.Count - 1
                    Else
                        ContextoCiclico.Position -= 1
                    End If
                Case Is = "BSiguiente"
                    If ContextoCiclico.Position = ContextoCiclico.Count - 1 Then ' Au cas ou il sagirais du dernier, retour au premier
                        ContextoCiclico.Position = 0
                    Else
                        ContextoCiclico.Position += 1
                    End If
                Case Is = "BUltimo"
                    ContextoCiclico.Position = ContextoCiclico.Count - 1
            End Select

            'On libere la memoire de la variable ContextoCiclico en le detruisant
            ContextoCiclico = Nothing
        End If
    End Sub

    Private Sub DGVLista_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVLista.CellMouseDoubleClick
        ' Header cells have index -1.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        MessageBox.Show(Convert.ToString(DGVLista(e.ColumnIndex, e.RowIndex).Value))
    End Sub

    Private Sub DGVLista_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVLista.CellEndEdit
        Dim TMP As String
        ' Only an edit of the first cell triggers the search for the same value in column 0 of the
        ' other rows.
        If e.ColumnIndex = 0 And e.RowIndex = 0 Then
            TMP = Convert.ToString(DGVLista(e.ColumnIndex, e.RowIndex).Value)

            ' Starts at 1 to skip the edited row itself, and stops at Count - 2 because the last
            ' grid row is the empty new-row placeholder.
            For lin = 1 To DGVLista.Rows.Count - 2
                If Convert.ToString(DGVLista.Item(0, lin).Value) = TMP Then
                    MessageBox.Show("Encontrar")
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
