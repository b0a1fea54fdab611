''' <summary>
''' The program's own base classes and converters as the property grids use them, and the capture
''' manifest's marker-set files.
''' </summary>
Public Class OwnClassesTests

    Private Shared Function PropertyNames(ByVal props As PropertyDescriptorCollection) As List(Of String)
        Return props.Cast(Of PropertyDescriptor).Select(Function(p) p.Name).ToList()
    End Function

    <Fact>
    Public Sub GridShowsADefsPropertiesInTheOrderItSets()
        ' MarkerDef names Weight, which it has no property for; that name is skipped.
        Dim marker As New MarkerDef(-1)
        Dim ordered As String() = {"EditableName", "OneBasedIndex", "Size", "ColorIndex", "OptionalMarker", "X", "Y", "Z"}

        For Each names As List(Of String) In {PropertyNames(TypeDescriptor.GetProperties(marker)),
                                              PropertyNames(TypeDescriptor.GetProperties(marker, New Attribute() {BrowsableAttribute.Yes}))}
            Assert.Equal(ordered, names.Take(ordered.Length))
            Dim rest As List(Of String) = names.Skip(ordered.Length).ToList()
            Assert.Equal(rest.OrderBy(Function(n) n, StringComparer.InvariantCultureIgnoreCase), rest)
        Next

        ' A later call replaces the order, as the encoder does when its protocol changes.
        marker.SetPropertyOrder("Z", "Name")
        Assert.Equal({"Z", "Name"}, PropertyNames(TypeDescriptor.GetProperties(marker)).Take(2))
    End Sub

    <Fact>
    Public Sub ASegmentsJointTakesEachTypeNameItShows()
        ' Each name the Joint row shows, set back through the row, gives that joint type.
        Dim segment As New SegmentDef(0)
        For Each name As String In {"Hinge", "Slider", "Universal", "Spherical", "Gimbal", "Global", "Fixed",
                                    "Shared Hinge", "Shared Slider", "Shared Universal", "Shared Spherical", "Translation"}
            segment.Joint = name
            Assert.Equal(name, segment.Joint)
        Next
    End Sub

    <Fact>
    Public Sub ASensorReadingOutsideFullScaleShowsAFullOrEmptyBar()
        ' A glove sensor can read a little over its calibrated range.
        Using sensor As New SensorFeedback()
            sensor.SetValue(1.2)
            Assert.Equal(1.0, sensor.FillPercentage)
            sensor.SetValue(-0.1)
            Assert.Equal(0.0, sensor.FillPercentage)
        End Using
    End Sub

    <Fact>
    Public Sub MenuOptionLabelsAndIDsConvertBothWays()
        Dim converter As New SkeletonOptionTypeConverter
        Dim ids As List(Of Object) = converter.GetStandardValues(Nothing).Cast(Of Object).ToList()
        Assert.Equal(New Object() {0, 1, 2, 3}, ids)
        Assert.True(converter.GetStandardValuesExclusive(Nothing))

        Dim labels As New List(Of String)
        For Each id As Integer In ids
            Dim label As String = CStr(converter.ConvertTo(Nothing, Nothing, id, GetType(String)))
            labels.Add(label)
            Assert.Equal(Of Object)(id, converter.ConvertFrom(Nothing, Nothing, label))
        Next
        Assert.Equal(4, labels.Distinct().Count())
        Assert.Equal(Global.coRTex.My.Resources.strCalciumModelPose, labels(2))

        ' Text no option has gives the default option; an ID no option has shows as itself.
        Assert.Equal(Of Object)(0, converter.ConvertFrom(Nothing, Nothing, "no such option"))
        Assert.Equal(Of Object)("9", converter.ConvertTo(Nothing, Nothing, 9, GetType(String)))
    End Sub

    <Fact>
    Public Sub StandardValuesConvertBothWaysAndFallBackToTheDefault()
        Dim converter As New UnitsConverter
        Dim values As List(Of String) = converter.GetStandardValues(Nothing).Cast(Of String).ToList()
        ' The list is rebuilt, not added to, each time the grid asks.
        Assert.Equal(values, converter.GetStandardValues(Nothing).Cast(Of String).ToList())
        Assert.Equal({"mm", "cm", "m"}, values)

        For Each value As String In values
            Assert.Equal(Of Object)(value, converter.ConvertFrom(Nothing, Nothing, converter.ConvertTo(Nothing, Nothing, value, GetType(String))))
        Next
        Assert.Equal(Of Object)("mm", converter.ConvertFrom(Nothing, Nothing, "furlongs"))
    End Sub

    <Fact>
    Public Sub DefConverterGivesBackTheListedDefForItsName()
        Dim converter As New EncoderClasses.BaudDefConverter
        Dim rates As List(Of EncoderClasses.BaudDef) = converter.GetStandardValues(Nothing).Cast(Of EncoderClasses.BaudDef).ToList()
        Dim rate9600 As EncoderClasses.BaudDef = rates.Single(Function(r) r.Value = 9600)

        Dim picked As Object = converter.ConvertFrom(Nothing, Nothing, converter.ConvertTo(Nothing, Nothing, rate9600, GetType(String)))
        Assert.Same(rate9600, picked)

        ' A rate not in the list gives the empty entry.
        Dim unknown As EncoderClasses.BaudDef = CType(converter.ConvertFrom(Nothing, Nothing, "777"), EncoderClasses.BaudDef)
        Assert.Equal("NONE", unknown.Name)
        Assert.Equal(-1, unknown.Value)
    End Sub

    <Fact>
    Public Sub AHotKeyIsUsedWithTheModifiersThatHoldATask()
        Using key As New HotKey()
            key.KeyCode = Keys.F5
            key.SetTask(Keys.Control, HotKeyTask.PanelHelp)
            Assert.True(key.Uses(Keys.F5, Keys.Control))
            Assert.False(key.Uses(Keys.F5, Keys.Shift))
            Assert.False(key.Uses(Keys.F6, Keys.Control))
        End Using
    End Sub

    <Fact>
    Public Sub CaptureNamesWithTheSameNumberSortByTheLettersAfterIt()
        ' The capture file list is sorted with this comparer.
        Assert.True(FileSortComparer.FileSortCompare("walk1a.cap", "walk1b.cap") < 0)
        Assert.True(FileSortComparer.FileSortCompare("walk1b.cap", "walk1a.cap") > 0)
    End Sub

    Private Shared Function MarkerSetFiles(ByVal name As String) As MarkerSetManifestFiles
        Return New MarkerSetManifestFiles With {
            .PrjFileName = name & ".prj", .TrbFileName = name & ".trb", .TrcFileName = name & ".trc",
            .HtrFileName = name & ".htr", .GtrFileName = name & ".gtr", .RetargetHtrFileName = name & "_rt.htr",
            .RetargetGtrFileName = name & "_rt.gtr", .EvtFileName = name & ".evt", .EmrFileName = name & ".emr"}
    End Function

    <Fact>
    Public Sub ManifestEditsTheMarkerSetFilesItHolds()
        Dim manifest As New CaptureManifest
        Assert.Equal(0, manifest.AddMarkerSet(MarkerSetFiles("Walk")))
        Assert.Equal(1, manifest.AddMarkerSet(MarkerSetFiles("Ball")))

        Assert.Equal(2, manifest.NumMarkerSets)
        Assert.Equal("Walk.trc", manifest.MarkerSetFiles(0).TrcFileName)

        ' Renaming one file changes it in the marker set the manifest holds.
        Assert.True(manifest.ReplaceFile("Walk.htr", "Walk2.htr"))
        Assert.Equal("Walk2.htr", manifest.MarkerSetFiles(0).HtrFileName)

        ' Removing a data file clears only that name; removing the project file drops the set.
        manifest.RemoveFile("Ball.trc")
        Assert.Null(manifest.MarkerSetFiles(1).TrcFileName)
        Assert.Equal("Ball.trb", manifest.MarkerSetFiles(1).TrbFileName)
        manifest.RemoveFile("Walk.prj")
        Assert.Equal(1, manifest.NumMarkerSets)
        Assert.Equal("Ball.prj", manifest.MarkerSetFiles(0).PrjFileName)
    End Sub

    <Fact>
    Public Sub ConfigFileReadsItsRootWithOrWithoutAnXmlDeclaration()
        Dim file As String = Path.GetTempFileName()
        Try
            For Each declaration As String In {"<?xml version=""1.0"" encoding=""utf-8""?>", ""}
                IO.File.WriteAllText(file, declaration & "<CaptureList><Capture><Name>Walk</Name></Capture></CaptureList>")
                Dim reader As New ConfigFileReader
                Assert.True(reader.BeginRead(file, "CaptureList"))
                Assert.Equal(1, reader.GetNumGroups())
                reader.EnterGroup("Capture")
                Assert.Equal("Walk", reader.ReadValue("Name", ""))
                reader.ExitGroup()
                reader.EndRead()
            Next
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
