Imports System.Windows.Forms

' clsProgramas e clsProcessosProgramas sobre o user32 de stubs/user32, com uma janela real.
Public Class ProgramasTests

    <Fact>
    Public Sub TituloBuscaEFocoDasJanelasDoProcesso()
        Dim f As Form = Nothing
        TelaDeTeste.Executa(Sub()
                              f = New Form With {.Text = "G.Works Enterprise - Teste", .Size = New System.Drawing.Size(300, 200)}
                              f.Show()
                          End Sub)
        Try
            ' The root windows of the current process include the form shown on the shared
            ' interface thread, so its title must appear among their titles and in the
            ' running-programs list.
            Dim janelas = clsProgramas.GetRootWindowsOfProcess(Process.GetCurrentProcess().Id)
            Assert.Contains("G.Works Enterprise - Teste", janelas.Select(Function(h) clsProgramas.PegaTituloJanela(h)))
            Assert.Contains("G.Works Enterprise - Teste", clsProgramas.PegaProgramasEmExecucao())
            ' O título da janela cliente (Form.Handle) é o da janela que a contém
            Assert.Equal("G.Works Enterprise - Teste", clsProgramas.PegaTituloJanela(f.Handle))
            Assert.Equal(StatusJanela.Normal, getStatusJanela(f.Handle))
            ' The width reported for the matching root window must lie between the form's client
            ' width and its full width, so any frame size in between passes.
            Assert.InRange(clsProgramas.PegaPosicaoPrograma(janelas.First(Function(h) clsProgramas.PegaTituloJanela(h) = "G.Works Enterprise - Teste")).Width, f.ClientSize.Width, f.Width)

            ' AppActivate: título exato ou início; GetFirstWindowHandle: parte do título
            Assert.True(clsProgramas.FocaPrograma("G.Works Enterprise - Teste", clsProgramas.MetodoFoco.AppActivate))
            Assert.True(clsProgramas.FocaPrograma("G.Works", clsProgramas.MetodoFoco.AppActivate))
            ' AppActivate matches only the exact title or its start, so text from the middle
            ' fails; GetFirstWindowHandle accepts any part of the title, and fails only for text
            ' absent from it.
            Assert.False(clsProgramas.FocaPrograma("Teste", clsProgramas.MetodoFoco.AppActivate))
            Assert.True(clsProgramas.FocaPrograma("Teste", clsProgramas.MetodoFoco.GetFirstWindowHandle))
            Assert.False(clsProgramas.FocaPrograma("GE 3.0", clsProgramas.MetodoFoco.GetFirstWindowHandle))
            Assert.Equal(Process.GetCurrentProcess().ProcessName, clsProcessosProgramas.PegaNomeProcessoAtivo())
        Finally
            ' The form was created on the shared interface thread, so it is closed there too, even
            ' when an assertion failed.
            TelaDeTeste.Executa(Sub() f.Close())
        End Try
    End Sub

End Class
