''' <summary>
''' A click on the currency button runs load_currency_data, then show_conversion_taskpane.
''' </summary>
Public Class Ribbon1

    Private Sub btnCurrency_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btnCurrency.Click

        load_currency_data()
        show_conversion_taskpane()

    End Sub

End Class
