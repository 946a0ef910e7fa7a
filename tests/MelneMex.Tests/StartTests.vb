Imports Microsoft.Office.Tools.Ribbon

Public Class StartTests

    <Fact>
    Public Sub HostLoadsTheRibbonAndItsButtonsOpenTheirForms()
        TestHost.Reset()
        ' The Ribbon property builds the add-in once, and Ribbon1.CurrentInstance must point to
        ' that same object.
        Assert.Same(Ribbon, Ribbon1.CurrentInstance)
        Dim tab = Ribbon.Tabs.Single()
        Assert.Equal("Oficial Justiça", tab.Label)
        ' Button labels are expected in group order.
        Assert.Equal({"Exportar-Email", "Registo-PD/PR"}, tab.Groups.SelectMany(Function(g) g.Items.OfType(Of RibbonButton)()).Select(Function(b) b.Label).ToArray())
        Assert.NotNull(Ribbon.Button2.Image)

        Assert.NotNull(ExportarEmail())
        ' btnOpenForm opens frmDigitalizacao.
        Ribbon.btnOpenForm.PerformClick()
        Assert.Equal("Registo-PD/PR", Application.OpenForms.OfType(Of frmDigitalizacao)().Single().Text)
    End Sub

End Class
