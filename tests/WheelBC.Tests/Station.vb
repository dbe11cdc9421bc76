Imports System.Collections.Concurrent
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The station as the program joins it, over the stand-ins that tests/run.sh brings up in
''' WHEELBC_RUN. The forms and their default instances live on one thread, as in the program.
''' </summary>
Public Module Station
    Public ReadOnly RunDir As String = Environment.GetEnvironmentVariable("WHEELBC_RUN")
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Devices As New Dictionary(Of String, SerialPort)

    Sub New()
        Dim oThread As New Thread(Sub()
                                      For Each a As Action In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
        oThread.IsBackground = True
        oThread.Start()
    End Sub

    ''' <summary>Runs a test's steps on the forms' thread.</summary>
    Public Sub OnUi(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         If Not Main.Visible Then Main.Show()
                         steps()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The forms' thread is blocked.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public ReadOnly Property Main As WheelBC.MDI
        Get
            Return Global.WheelBC.My.MyProject.Forms.MDI
        End Get
    End Property

    Public Function OpenProductionScreen() As WheelBC.MainScreen
        Main.mnuProductionScreen.PerformClick()
        Application.DoEvents()
        Return Global.WheelBC.My.MyProject.Forms.MainScreen
    End Function

    ''' <summary>Pumps the forms' messages, so their timers run, until the condition holds.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim until As DateTime = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>The device end of a socat pair: left-in, right-in, left-out or right-out.</summary>
    Public Function Device(ByVal sName As String) As SerialPort
        If Not Devices.ContainsKey(sName) Then
            Devices(sName) = New SerialPort(Path.Combine(RunDir, sName & ".device")) With {.ReadTimeout = 2000, .WriteTimeout = 2000}
            Devices(sName).Open()
        End If
        Return Devices(sName)
    End Function

    Public Sub Scan(ByVal sSide As String, ByVal sData As String)
        Device(sSide & "-in").Write(sData)
    End Sub

    Public Function NewCode() As String
        Return "WBC" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
    End Function

    Public Sub SetPlcInput(ByVal sValue As String)
        File.WriteAllText(Path.Combine(RunDir, "io-input"), sValue)
    End Sub

    Public Function Logged(ByVal sText As String) As Boolean
        Return File.Exists(WheelBC.Common.LogFile) AndAlso File.ReadAllText(WheelBC.Common.LogFile).Contains(sText)
    End Function

    ''' <summary>The first value a query returns, on a connection of the test's own.</summary>
    Public Function Query(ByVal sSql As String, ByVal ParamArray aValues() As Object) As Object
        Using oConn As New SqlConnection(Main.DBConn.ConnectionString), oCmd As New SqlCommand(sSql, oConn)
            For i As Integer = 0 To aValues.Length - 1
                oCmd.Parameters.AddWithValue("@p" & i, aValues(i))
            Next
            oConn.Open()
            Return oCmd.ExecuteScalar()
        End Using
    End Function
End Module
