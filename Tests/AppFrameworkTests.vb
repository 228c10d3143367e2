Imports System.IO
Imports FW.AppFramework
Imports Xunit

''' <summary>
''' App: command-line parameters, and settings that live under the data folder App sets up.
''' </summary>
Public Class AppFrameworkTests

    ''' <summary> The custom settings type given to App.Initialize. </summary>
    Public Class TestSettings
        ''' <summary>
        ''' The initial value is what the first Initialize returns when no settings file exists yet.
        ''' </summary>
        Public Property Greeting As String = "default"
    End Class

    ' Every App here is started with -nomutex (no single-instance mutex) and -basicui -nosetcompatiblefont,
    ' which leave out the two WinForms calls that need a display.

    <Fact>
    Public Sub App_AnswersForItsCommandLine()
        ' The switches use three prefixes (/, - and --), while "loose" and "nomutex" have none.
        Using app As New App("ParamTest", "FWTEST_PARAMS", {"/Name=Value", "-Flag", "--size=12", "loose", "nomutex", "-nomutex", "-basicui", "-nosetcompatiblefont"})
            ' Names are looked up without regard to case, and without their prefix.
            Assert.True(app.Parameters.Contains("name"))
            Assert.True(app.Parameters.Contains("FLAG"))
            ' A word without a prefix is a positional parameter, not a switch.
            Assert.False(app.Parameters.Contains("loose"))
            ' HasValue is true only for the name=value form, so the bare -Flag has none.
            Assert.True(app.Parameters.HasValue("NAME"))
            Assert.False(app.Parameters.HasValue("flag"))
            Assert.Equal("Value", app.Parameters.GetValue("name", "x"))
            Assert.Equal("12", app.Parameters.GetValue("Size"))
            ' Flag has no value, so the fallback comes back.
            Assert.Equal("x", app.Parameters.GetValue("flag", "x"))
            ' Positional parameters keep their order: "nomutex" without a dash is index 1,
            ' separate from the -nomutex switch, and index 2 gives Nothing.
            Assert.Equal("loose", app.Parameters.GetParameter(0))
            Assert.Equal("nomutex", app.Parameters.GetParameter(1))
            Assert.Null(app.Parameters.GetParameter(2))
        End Using
    End Sub

    <Fact>
    Public Sub Initialize_CreatesFolders_AndSavedValuesAreReadByTheNextApp()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fwtest-" & Guid.NewGuid().ToString("N"))
        ' Under Mono the user's ApplicationData folder is $XDG_CONFIG_HOME, so the data folder becomes <folder>/DataTest.
        Dim previous As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        ' The variable is set before any App exists and restored in Finally, so other tests see
        ' the old value.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", folder)
        Try
            Using first As New App("DataTest", "FWTEST_DATA", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
                Dim settings As TestSettings = first.Initialize(Of TestSettings)()
                Dim data As String = Path.Combine(folder, "DataTest")
                Assert.Equal(data, first.Locations.Path.ApplicationData)
                Assert.True(Directory.Exists(data))
                Assert.True(Directory.Exists(first.Locations.Path.Logs))
                Assert.True(Directory.Exists(first.Locations.Path.Updates))
                Assert.Equal("default", settings.Greeting)
                settings.Greeting = "hello"
                first.Settings.System.Properties.Add("answer", 42)
                first.Statistics.LaunchCount = 3
                first.Settings.Save()
                ' The system settings and the statistics are each saved to their own file, apart
                ' from Settings.Save.
                first.Settings.System.Save(Of Settings.SystemSettings)(first.Locations.File.System)
                first.Statistics.Save(Of Settings.StatisticalSettings)(first.Locations.File.Statistics)
            End Using
            ' A second App with the same name uses the same data folder, so it reads what the
            ' first one saved.
            Using second As New App("DataTest", "FWTEST_DATA", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
                Dim settings As TestSettings = second.Initialize(Of TestSettings)()
                Assert.Equal("hello", settings.Greeting)
                Assert.Equal(42, second.Settings.System.Properties.Item(Of Integer)("answer"))
                Assert.Equal(3, second.Statistics.LaunchCount)
            End Using
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", previous)
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

End Class
