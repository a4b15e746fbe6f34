''' <summary>
''' Opens the sample window and checks its image, its icon and the address grid's columns and rows.
''' It also checks that the help button passes the bundled help file to the viewer named in
''' MONO_HELP_VIEWER.
''' </summary>
Public Class SampleWindowTests

    <Fact>
    Public Sub TheSampleWindowOpensWithItsResourcesAndTheAddressGrid()
        Using window As prjClient.frmClient = OpenSample()
            Assert.NotNull(window.BackgroundImage)
            Assert.NotNull(window.Icon)
            Dim table As DataTable = CType(window.DataGrid1.DataSource, DataTable)
            Assert.Equal({"Contact Name", "Address", "City", "Postal Code", "Country"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            Assert.Equal(35, table.Rows.Count)
            Assert.Equal("Anna Berger", table.Rows(0)("Contact Name"))
        End Using
    End Sub

    <Fact>
    Public Sub TheHelpButtonRunsTheViewerWithTheHelpFile()
        Dim record As String = IO.Path.GetTempFileName()
        Dim viewer As String = IO.Path.GetTempFileName()
        ' The viewer is a shell script that writes its arguments into the record file, so the call
        ' can be checked afterwards.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & record & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Using window As prjClient.frmClient = OpenSample()
            window.btnHelp.PerformClick()
        End Using
        ' The viewer may run after the click returns, so the record file is polled every 200 ms
        ' for up to 20 seconds.
        Dim limit As Date = Date.Now.AddSeconds(20)
        While New IO.FileInfo(record).Length = 0 AndAlso Date.Now < limit
            Threading.Thread.Sleep(200)
        End While
        Assert.Equal("HELP_SCMLLabelPrinterNET.chm", IO.File.ReadAllText(record).Trim())
        Dim help As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HELP_SCMLLabelPrinterNET.chm"))
        ' The shipped file must start with the ITSF signature of compiled HTML help.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(help, 0, 4))
    End Sub

End Class
