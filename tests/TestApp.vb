Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test class joins this collection, so the program's thread is ended after the last one.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        TestApp.Quit()
    End Sub
End Class

''' <summary>
''' Starts the program once, as its own startup does (My.MyApplication creates the main form, a
''' message loop runs it), on a thread of its own; the tests run their steps on that thread.
''' </summary>
Friend Module TestApp
    Private Started As New ManualResetEvent(False)
    Private MainWindow As FrmMain

    Public ReadOnly Property Main As FrmMain
        Get
            SyncLock Started
                If MainWindow Is Nothing Then
                    Dim UiThread As New Thread(AddressOf RunProgram)
                    UiThread.SetApartmentState(ApartmentState.STA)
                    UiThread.IsBackground = True
                    UiThread.Start()
                    Assert.True(Started.WaitOne(TimeSpan.FromSeconds(60)), "The main window did not show.")
                    ' The window's first activation finishes its setup.
                    Dim Until As Date = Now.AddSeconds(30)
                    Do Until CBool(MainWindow.Invoke(Function() PrivateField(MainWindow, "FormIsLoaded"))) Or Now > Until
                        Thread.Sleep(100)
                    Loop
                End If
            End SyncLock
            Return MainWindow
        End Get
    End Property

    Private Sub RunProgram()
        Dim App As New Global.VideoConverterPro.My.MyApplication()
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, Nothing)
        Dim Form As FrmMain = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App), FrmMain)
        AddHandler Form.Shown, Sub()
                                   ' The runner's own arguments are no files to add: Load queued
                                   ' them for Timer_CommandLine, which first ticks a second later.
                                   MainModule.CommandList.Clear()
                                   MainWindow = Form
                                   Started.Set()
                               End Sub
        Application.Run(Form)
    End Sub

    ''' <summary>
    ''' Runs a step on the program's thread and returns its result.
    ''' </summary>
    Public Function OnUi(Of T)(Step_ As Func(Of T)) As T
        Return CType(Main.Invoke(Step_), T)
    End Function

    Public Sub Quit()
        If MainWindow IsNot Nothing Then MainWindow.Invoke(New Action(AddressOf Application.ExitThread))
    End Sub

    Public Function PrivateField(Target As Object, Name As String) As Object
        Return Target.GetType.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function
End Module
