Imports FenvoVia.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks that the main window, taken straight from MyProject.Forms, is visible after half a second
''' of pumped messages and has five tabs with these exact captions, spacing included.
''' </summary>
Public Class StartTests
    <Fact>
    Sub MainWindowOpensWithItsFiveTabs()
        Ui.Run(Sub()
                   Dim main = MyProject.Forms.Form1
                   main.Show()
                   Ui.Pump(0.5)
                   Assert.True(main.Visible)
                   Assert.Equal({" Functions", " Setings", " Log ", "  Mobil  ", "TabPage5"},
                                main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
               End Sub)
    End Sub
End Class
