Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks the values the window opens with, which the other test classes rely on; the assembly
''' attribute above runs tests one at a time, as each opens a real window and sockets.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_OpensOnControlsTabWithDefaults()
        Using w As New FormDriver()
            Assert.Equal("Controlli", w.Tabs().SelectedTab.Text)
            Assert.Equal("Il server è attivo?" & vbCrLf & "FINE-FILE", w.Box("txtData").Text)
            Assert.Equal("666", w.Box("txtPort").Text)
            Assert.Equal("555", w.Box("txtEchoSeverPort").Text)
            Assert.Equal("localhost", w.Box("txtHostServer").Text)
        End Using
    End Sub

End Class
