<Collection("Ui")>
Public Class Form1Tests
    <Fact>
    Public Sub A_fo_ablak_listazza_a_rendszamokat()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim fo = Seged.Fo()
                         Assert.Equal({"ABC123", "GAS456"}, fo.ComboBox1.Items.Cast(Of String)())
                     End Sub)
    End Sub
End Class
