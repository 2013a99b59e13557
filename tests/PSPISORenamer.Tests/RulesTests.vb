Imports PSPISORenamer

Public Class RulesTests

    <Fact>
    Public Sub LayoutsAndCasesFollowTheChosenIndexAndLeaveUnknownValues()
        RunMain(Sub(form)
                    Dim settings As Configurations = form.Configurations
                    settings.RegionLayout = 1
                    ' The setter just above picks the index that each getter reads, so every
                    ' assertion depends on the layout value set immediately before it, all on the
                    ' same window.
                    Assert.Equal("R2", form.getRegionLayout("EU"))
                    settings.RegionLayout = 3
                    Assert.Equal("REGION3", form.getRegionLayout("ko"))
                    settings.RegionLayout = 6
                    Assert.Equal("JPN", form.getRegionLayout("JP"))
                    ' A code that matches no entry comes back unchanged, here under layout 6.
                    Assert.Equal("XX", form.getRegionLayout("XX"))

                    settings.GameIDLayout = 0
                    Assert.Equal("ULUS10041", form.getIDLayout("ULUS-10041"))
                    settings.GameIDLayout = 2
                    Assert.Equal("ULUS_10041", form.getIDLayout("ULUS10041"))
                    ' An ID that does not fit the expected shape is returned as it is instead of
                    ' being reformatted.
                    Assert.Equal("ABC-1", form.getIDLayout("ABC-1"))

                    settings.Genrelayout = 1
                    ' Layout 1 keeps the part before the » separator and layout 2 the part after
                    ' it; with no separator the whole genre is returned.
                    Assert.Equal("Puzzle", form.getGenreLayout("Puzzle » Blocks"))
                    settings.Genrelayout = 2
                    Assert.Equal("Blocks", form.getGenreLayout("Puzzle » Blocks"))
                    Assert.Equal("Puzzle", form.getGenreLayout("Puzzle"))

                    settings.Langslayout = 1
                    Assert.Equal("en, fr", form.getLangsLayout("English, French"))
                    settings.Langslayout = 2
                    ' A language with no known short form passes through unchanged, and the
                    ' missing space after the comma comes back in the output.
                    Assert.Equal("eng, Klingon", form.getLangsLayout("english,Klingon"))

                    settings.OutputCase = 1
                    Assert.Equal("LUMO", form.SetOutputCases("Lumo"))
                    settings.OutputCase = 2
                    Assert.Equal("lumo", form.SetOutputCases("Lumo"))
                End Sub)
    End Sub

    <Fact>
    Public Sub SfoReaderReadsFromTheGivenOffsetWhateverThePosition()
        Dim stream As New MemoryStream
        ' Writing the padding and then the SFO leaves the stream position at its end, so the
        ' reader must seek to offset 100 itself.
        stream.Write(New Byte(99) {}, 0, 100)
        Dim sfo As Byte() = MakeSfo("DISC_ID", "ULUS10041", "PARENTAL_LEVEL", 5)
        stream.Write(sfo, 0, sfo.Length)
        Dim reader As New MySFOReader
        reader.ReadSFOfromStream(stream, 100)
        Assert.Equal("ULUS10041", reader.GetSFOValue("DISC_ID", MySFOReader.SFOItems.KeyValue))
        Assert.Equal("5", reader.GetSFOValue("PARENTAL_LEVEL", MySFOReader.SFOItems.KeyValue))
        ' A key absent from the SFO yields an empty string rather than an error.
        Assert.Equal("", reader.GetSFOValue("TITLE", MySFOReader.SFOItems.KeyValue))
    End Sub

    <Fact>
    Public Sub Crc32OfAFileIsItsCheckValueInUpperCaseHex()
        Dim file As String = Path.Combine(NewFolder(), "check.bin")
        ' CBF43926 is the standard CRC-32 check value of the ASCII digits 123456789.
        IO.File.WriteAllText(file, "123456789")
        Assert.Equal("CBF43926", New CRC32().GetFileCrc32(file))
    End Sub

End Class
