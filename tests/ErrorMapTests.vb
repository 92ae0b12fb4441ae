Imports System.IO

Public Class ErrorMapTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Calibration: a new map from two sweeps in CSV files, created, then read at the next start.</summary>
    <Fact>
    Public Sub MapFromTwoSweepsIsWrittenAndReadAtNextStart()
        Dim f = StartProgram()
        Dim map = Path.GetFullPath("error_map.csv")
        File.WriteAllLines("high.csv", {"Exported LIVE Trace", "Frequency,dBm", "1000,-10.5", "2000,-11", "3000,-12"})
        File.WriteAllLines("low.csv", {"Exported LIVE Trace", "Frequency,dBm", "1000,-30.5", "2000,-31", "3000,-32"})
        OnUi(Sub()
                 f.TabControl1.SelectedTab = f.TabPage10
                 Answer("OK")
                 f.Button110.PerformClick()
                 ' A cancelled file dialog adds no trace.
                 Answer("Cancel")
                 f.Button109.PerformClick()
                 Assert.Empty(f.ListBox5.Items)
                 Answer(Path.GetFullPath("high.csv"), "-10")
                 f.Button109.PerformClick()
                 Answer(Path.GetFullPath("low.csv"), "-30")
                 f.Button109.PerformClick()
                 Answer("OK")
                 f.Button108.PerformClick()
             End Sub)
        Assert.Equal({"2", "0,-10,-30", "1000,-10.5,-30.5", "2000,-11,-31", "3000,-12,-32"}, File.ReadAllLines(map))
        ' The file system tells names apart by case: a map in another case must not be read.
        f = StartProgram(Sub(work)
                             File.Copy(map, Path.Combine(work, "error_map.csv"))
                             File.WriteAllLines(Path.Combine(work, "error_Map.csv"), {"1", "0,-10", "1000,-10"})
                         End Sub)
        Assert.Equal(4, CInt(GetField(f, "error_map_size")))
        Assert.Equal(-31.0F, CType(GetField(f, "error_map_data"), Single(,))(2, 2))
    End Sub
End Class
