' Tests the about form's Aceptar button, which writes desktop shortcuts for programs in the
' launcher's folder, and its other button, which closes the window. The shortcut test makes a
' temporary folder the launcher's folder, points XDG_DESKTOP_DIR at a desktop inside it and clicks
' Aceptar twice. It then checks which .lnk files exist, what they hold and the message each click
' shows. Parallel runs are turned off because the test changes a process-wide environment variable
' and the program's application info.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AccesosDirectosTests

    ''' <summary>
    ''' Makes the launcher's own folder (My.Application.Info.DirectoryPath on the UI thread) the given folder, as if
    ''' the program were installed there: a copy of its exe there stands for the running program.
    ''' </summary>
    Private Shared Sub InstalarEn(Carpeta As String)
        ' The program's assembly; its file is copied so that a copy lies in the folder the form
        ' will treat as its own.
        Dim Exe = GetType(configuracion.frmAcercaDe).Assembly
        Dim Copia = Path.Combine(Carpeta, "configuracion.exe")
        ' File.Copy throws if the copy already exists, so each call needs a fresh folder, as the
        ' GUID-named one in the test is.
        File.Copy(New Uri(Exe.CodeBase).LocalPath, Copia)
        ' Replaces the private AssemblyInfo behind My.Application with one read from the copy, so
        ' DirectoryPath reports Carpeta; ReflectionOnlyLoadFrom only reads metadata and runs no
        ' code from the copy.
        Dim App = Ui.Member(Ui.TypeOfProgram(GetType(configuracion.frmAcercaDe), "MyProject"), "Application")
        GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance).
            SetValue(App, New AssemblyInfo(Assembly.ReflectionOnlyLoadFrom(Copia)))
    End Sub

    <Fact>
    Public Sub CrearIconos_EscribeUnAccesoPorProgramaYNoRepite()
        ' A new folder per run ("N" gives 32 hex digits without dashes), so runs never share files
        ' and the exe copy never exists beforehand.
        Dim Base = Path.Combine(Path.GetTempPath(), "lanzador_" & Guid.NewGuid().ToString("N"))
        Dim Escritorio = Path.Combine(Base, "Escritorio")
        Directory.CreateDirectory(Path.Combine(Base, "almacen"))
        Directory.CreateDirectory(Path.Combine(Base, "nomina", "bin"))
        Directory.CreateDirectory(Path.Combine(Base, "otros"))
        Directory.CreateDirectory(Escritorio)
        ' The fixture holds almacen/almacen.exe, nomina/bin/nomina.exe and otros/otro.exe; the
        ' assertions expect shortcuts for the first two only.
        File.WriteAllText(Path.Combine(Base, "almacen", "almacen.exe"), "")
        File.WriteAllText(Path.Combine(Base, "nomina", "bin", "nomina.exe"), "")
        File.WriteAllText(Path.Combine(Base, "otros", "otro.exe"), "")
        ' The old value is kept so that the Finally block can restore it, even when an assertion
        ' fails.
        Dim Anterior = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Escritorio)
        Try
            Dim r = Ui.Run(Sub()
                               InstalarEn(Base)
                               Dim frm As New configuracion.frmAcercaDe
                               Ui.Show(frm)
                               Ui.Ctl(Of Button)(frm, "btnAceptar").PerformClick()
                               ' The first click already made almacen.lnk; writing it over here
                               ' lets the second click show that an existing shortcut is left
                               ' untouched.
                               File.WriteAllText(Path.Combine(Escritorio, "almacen.lnk"), "existente")
                               Ui.Ctl(Of Button)(frm, "btnAceptar").PerformClick()
                           End Sub)
            Assert.Equal({"almacen.lnk", "nomina.lnk"}, Directory.GetFiles(Escritorio).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
            Assert.Contains(Path.Combine(Base, "nomina", "bin", "nomina.exe"), File.ReadAllText(Path.Combine(Escritorio, "nomina.lnk")))
            Assert.Equal("existente", File.ReadAllText(Path.Combine(Escritorio, "almacen.lnk")))
            ' One message per click, in order: the first click creates 2 shortcuts and the second
            ' creates 0, because both already exist.
            Assert.Equal({"Se crearon 2 accesos directos en el Escritorio.", "Se crearon 0 accesos directos en el Escritorio."}, r.Messages)
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Anterior)
            Directory.Delete(Base, True)
        End Try
    End Sub

    <Fact>
    Public Sub Salir_CierraLaVentana()
        Ui.Run(Sub()
                   Dim frm As New configuracion.frmAcercaDe
                   Ui.Show(frm)
                   ' The Pump lets the close finish; a form shown modelessly is disposed when it
                   ' closes, so IsDisposed proves the window went away.
                   Ui.Ctl(Of Button)(frm, "Button1").PerformClick()
                   Ui.Pump()
                   Assert.True(frm.IsDisposed)
               End Sub)
    End Sub
End Class
