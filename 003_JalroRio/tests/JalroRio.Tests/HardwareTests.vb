Public Class HardwareTests
  <Fact>
  Public Sub ProcessorNameIsThisMachines()
    Dim expected = IO.File.ReadAllLines("/proc/cpuinfo").First(Function(l) l.StartsWith("model name")).Split(":"c)(1).Trim()
    Assert.Equal(expected, JalroRio.f.RegisterManagement.Processor.Name(Nothing))
  End Sub
End Class
