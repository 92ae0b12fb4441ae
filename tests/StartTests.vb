''' <summary>
''' Checks the state a fresh start leaves: ten tabs, the ADF4351 model with its 35 to 4400 MHz range
''' in the start and stop boxes, and a satellite list read through the form's private
''' transponder_list array.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    <Fact>
    Public Sub StartBehindTheCheckShowsTabsModelAndSatelliteList()
        Dim f = StartProgram()
        OnUi(Sub()
                 Assert.Equal(10, f.TabControl1.TabPages.Count)
                 Assert.Equal("ADF4351 (35MHz-4.4GHz)", f.ComboBox4.Text)
                 Assert.Equal("35.000", f.TextBox1.Text)
                 Assert.Equal("4400.000", f.TextBox2.Text)
                 Dim list = CType(GetField(f, "transponder_list"), String(,))
                 Assert.StartsWith("Example Sat(19.2E)", list(0, 0))
             End Sub)
    End Sub
End Class
