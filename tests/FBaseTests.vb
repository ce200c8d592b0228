<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FBaseTests

    <Fact>
    Public Sub LoadShowsTheDefaultPath()
        Using Ventana As New FBase
            Ventana.Show()
            Assert.Equal("D:\Tmp\DGVEvvorioOK\Datos\Liste.csv", Ventana.Controls("TBFichDatos").Text)
        End Using
    End Sub

End Class
