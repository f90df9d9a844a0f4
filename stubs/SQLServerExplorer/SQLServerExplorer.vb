' Stand-in for the DORRINEX SQL Server Explorer (a program of its own that TelteRex starts for
' the Init values): a plain window that says what it is.
Module SQLServerExplorer

    Sub Main()
        Dim fenster As New Form With {.Text = "DORRINEX SQL Server Explorer"}
        fenster.Controls.Add(New Label With {.Dock = DockStyle.Fill,
            .Text = "Stand-in für den DORRINEX SQL Server Explorer: hier würden die Init-Werte eingespielt."})
        Application.Run(fenster)
    End Sub

End Module
