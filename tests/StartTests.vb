Public Class StartTests
    <Fact>
    Public Sub MainWindowHoldsItsTabsAndExtendedRowsFollowBitRowInfo()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim pages = form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
            Assert.Equal(New String() {"Battery Charging Profile", "Intermediate Registers", "Extended Command"}, pages)

            Dim firstRegisters = IO.File.ReadLines("bitRowInfo.csv").Skip(1).Take(11).Select(Function(l) l.Split(","c)(0))
            Dim rows = Descendants(Of RegisterBitRow)(form.TabControl1.TabPages(2))
            Assert.Equal(firstRegisters, rows.Select(Function(r) r.RegCmd))
        End Using
    End Sub

    <Fact>
    Public Sub StatusLabelFollowsTheAdapter()
        TestEnv.Prepare()
        Try
            ' .NET unsets a variable set to "", so "," names no adapter.
            For Each served In {"EVB0", ","}
                Environment.SetEnvironmentVariable(AdapterList, served)
                Using form As New Form1()
                    Retire(form)
                    Dim status = Descendants(Of Label)(form).Single(Function(l) l.Text.StartsWith("BD99954 EVB"))
                    Assert.Equal(If(served = ",", "BD99954 EVB DISCONNECTED", "BD99954 EVB CONNECTED"), status.Text)
                End Using
            Next
        Finally
            TestEnv.Prepare()
        End Try
    End Sub
End Class
