' Stand-in for Microsoft Project as the program that loads the add-in: it creates the
' Application, hands it to ThisAddIn through the VSTO start-up sequence, then shows the window.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.VisualStudio.Tools.Applications.Runtime

Public NotInheritable Class Hote
    Implements IServiceProvider

    Private ReadOnly MsApp As MSProject.Application

    Private Sub New(app As MSProject.Application)
        MsApp = app
    End Sub

    Private Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
        If serviceType Is GetType(MSProject.Application) Then Return MsApp
        Return Nothing
    End Function

    ''' <summary>What the host does when it loads the add-in: construct it, then run the VSTO
    ''' sequence that ends with Startup, then create its ribbon.</summary>
    Public Shared Function ChargerAddIn(app As MSProject.Application) As Construction_2017.ThisAddIn
        Dim addIn As New Construction_2017.ThisAddIn(New Microsoft.Office.Tools.Factory, New Hote(app))
        Dim entree As IEntryPoint = addIn
        entree.Initialize()
        entree.InitializeDataBindings()
        entree.FinishInitialization()
        Return addIn
    End Function

    Public Shared Function Ruban() As Construction_2017.RubanConstruction
        Return Construction_2017.Globals.Ribbons.RubanConstruction
    End Function

    ''' <summary>
    ''' Starts as Project does: a blank project is there before the add-in loads; the file named on
    ''' the command line is opened once the add-in runs.
    ''' </summary>
    Public Shared Function Ouvrir(args As String()) As FenetrePrincipale
        Dim app As New MSProject.Application
        app.NewProjectFile()
        ChargerAddIn(app)
        If args.Length > 0 Then app.FileOpenEx(IO.Path.GetFullPath(args(0)))
        Return New FenetrePrincipale(app, Ruban())
    End Function

    <STAThread>
    Public Shared Sub Main(args As String())
        Application.EnableVisualStyles()
        ' An error in an add-in's dialog is shown, as Project shows it, and the window stays.
        AddHandler Application.ThreadException, Sub(s, e) MessageBox.Show(e.Exception.Message, "Microsoft Project")
        Application.Run(Ouvrir(args))
    End Sub
End Class
