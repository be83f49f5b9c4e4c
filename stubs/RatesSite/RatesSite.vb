' Stand-in for the currency tables web site that the add-in queries: GET /currencytables/?from=CODE
' (none: EUR)&date=yyyy-MM-dd answers with the table "historicalRateTbl" of every currency in
' rates.csv (code, name, units per EUR), each rate a cross rate of CODE. Runs reach it as their
' HTTP proxy, on the loopback port given as the first argument.
Module RatesSite

    Sub Main(args As String())
        Dim rates As New Dictionary(Of String, (Name As String, PerEuro As Double))
        For Each line In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rates.csv"))
            Dim fields = line.Split(","c)
            rates(fields(0)) = (fields(1), Double.Parse(fields(2), CultureInfo.InvariantCulture))
        Next

        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("RatesSite listening on port " & args(0) & "; reach it through 127.0.0.1")
        Do
            Dim context = listener.GetContext()
            Dim base = If(context.Request.QueryString("from"), "EUR")
            Dim page As New Text.StringBuilder("<html><body>")
            If context.Request.Url.AbsolutePath <> "/currencytables/" OrElse Not rates.ContainsKey(base) Then
                context.Response.StatusCode = 404
                page.Append("<p>No currency table for ").Append(Net.WebUtility.HtmlEncode(base)).Append(".</p>")
            Else
                page.Append("<table id=""historicalRateTbl""><tr><th>Currency code</th><th>Currency name</th>")
                page.Append("<th>Units per ").Append(base).Append("</th><th>").Append(base).Append(" per unit</th></tr>")
                For Each currency In rates
                    Dim units = currency.Value.PerEuro / rates(base).PerEuro
                    page.Append("<tr><td>").Append(currency.Key).Append("</td><td>").Append(Net.WebUtility.HtmlEncode(currency.Value.Name))
                    page.Append("</td><td>").Append(units.ToString("R", CultureInfo.InvariantCulture))
                    page.Append("</td><td>").Append((1 / units).ToString("R", CultureInfo.InvariantCulture)).Append("</td></tr>")
                Next
                page.Append("</table>")
            End If
            Dim body = Text.Encoding.UTF8.GetBytes(page.Append("</body></html>").ToString())
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
