Public Class StartTests
    <Fact>
    Public Sub MainWindowHoldsItsTabsAndExtendedRowsFollowBitRowInfo()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim pages = form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
            Assert.Equal(New String() {"Battery Charging Profile", "Intermediate Registers", "Extended Command"}, pages)

            Dim firstRegisters = IO.File.ReadLines("bitRowInfo.csv").Skip(1).Take(11).Select(Function(l) l.Split(","c)(0))
            Dim rows = Descendants(Of RegisterBitRow)(form.TabControl1.TabPages(2))
            Assert.Equal(firstRegisters, rows.Select(Function(r) r.RegCmd))
        End Using
    End Sub
End Class
