Imports System.Reflection
Imports System.Threading
Imports Temp_and_Stress

''' <summary>
''' The program started as its users start it, through its own entry point on a thread of its own,
''' and driven from the test through its windows. Modal message boxes and dialogs are answered here.
''' </summary>
Public Class App
    Public ReadOnly Thread As Thread
    Public ReadOnly Main As FRM_TempAndStress

    Public Sub New(Optional ByVal culture As String = "en-US")
        Thread = New Thread(Sub() GetType(FRM_TempAndStress).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        Thread.SetApartmentState(ApartmentState.STA)
        Thread.CurrentCulture = New Globalization.CultureInfo(culture)
        Dim before As List(Of Form) = Forms()
        Thread.Start()
        ' Mono shows the window before its Load runs; IsLoaded is set once Load has ended. The window is
        ' then handed on once it is the active one, which is what the screenshot captures.
        Main = WaitFor(Function() Forms.OfType(Of FRM_TempAndStress).FirstOrDefault(Function(f) CBool(Part(f, "IsLoaded")) And Not before.Contains(f)))
        WaitFor(Function() Ui(Function() Form.ActiveForm Is Main))
    End Sub

    ''' <summary>The program's open windows.</summary>
    Public Shared Function Forms() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form).ToList()
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>Polls until the value is something (or True), or fails after the timeout.</summary>
    Public Shared Function WaitFor(Of T)(ByVal value As Func(Of T), Optional ByVal seconds As Integer = 20,
                                         <Runtime.CompilerServices.CallerMemberName> Optional ByVal caller As String = "",
                                         <Runtime.CompilerServices.CallerLineNumber> Optional ByVal line As Integer = 0) As T
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim found As T = value()
            If found IsNot Nothing AndAlso Not found.Equals(False) Then Return found
            If Date.Now > deadline Then Assert.Fail("Timed out waiting in {0}, line {1}", caller, line)
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Runs on the window's own thread and returns what it gives.</summary>
    Public Shared Function Ui(Of T)(ByVal window As Form, ByVal value As Func(Of T)) As T
        Return CType(window.Invoke(value), T)
    End Function

    Public Function Ui(Of T)(ByVal value As Func(Of T)) As T
        Return Ui(Main, value)
    End Function

    ''' <summary>A member that the program keeps Friend or Private: a control, a menu item, a dialog, a field.</summary>
    Public Shared Function Part(ByVal owner As Object, ByVal name As String) As Object
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim [property] As PropertyInfo = owner.GetType().GetProperty(name, Flags)
        If [property] IsNot Nothing Then Return [property].GetValue(owner)
        Dim type As Type = owner.GetType()
        While type.GetField(name, Flags) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, Flags).GetValue(owner)
    End Function

    ''' <summary>The text of a control or menu item of the main window, or of the window given.</summary>
    Public Function Text(ByVal name As String, Optional ByVal window As Form = Nothing) As String
        window = If(window, Main)
        Return Ui(window, Function() CStr(CallByName(Part(window, name), "Text", CallType.Get)))
    End Function

    ''' <summary>Clicks a menu item or a button without waiting, since the click may open a modal window.</summary>
    Public Sub Click(ByVal name As String, Optional ByVal window As Form = Nothing)
        window = If(window, Main)
        Dim target As Object = Part(window, name)
        window.BeginInvoke(New Action(Sub() CallByName(target, "PerformClick", CallType.Method)))
    End Sub

    ''' <summary>Opens a window from a menu item of the main window and waits for it to be shown.</summary>
    Public Function Open(Of T As Form)(ByVal item As String) As T
        Click(item)
        Return WaitFor(Function() Forms().OfType(Of T).FirstOrDefault(Function(f) f.Visible))
    End Function

    ''' <summary>Waits for a message box, closes it, and gives its title and text as "title|text".</summary>
    Public Shared Function Answer(Optional ByVal seconds As Integer = 20) As String
        Dim box As Form = WaitFor(Function() Forms().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" And f.Visible), seconds)
        Dim message As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
        Dim title As String = Ui(box, Function() box.Text)
        ' Mono may miss an answer given while the box is still being shown: it is given until the box goes.
        WaitFor(Function()
                    If Not Forms().Contains(box) Then Return True
                    Try
                        box.BeginInvoke(New Action(Sub() box.DialogResult = DialogResult.OK))
                    Catch ex As InvalidOperationException
                    End Try
                    Return False
                End Function)
        Return title & "|" & message
    End Function

    ''' <summary>Closes a dialog and waits for its modal loop to end and the main window to take input again.</summary>
    Public Sub CloseDialog(ByVal dialog As Form)
        dialog.Invoke(New Action(AddressOf dialog.Close))
        WaitFor(Function() Ui(Function() Main.Enabled And Not dialog.Modal))
    End Sub

    Public Function MessageOpen() As Boolean
        Return Forms().Any(Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    ''' <summary>Ends the program through File > Exit and waits for its start to return.</summary>
    Public Sub Quit()
        If Not Thread.IsAlive Then Return
        Click("MEN_File_Esci")
        If Not Thread.Join(10000) Then Assert.Fail("The program did not end")
    End Sub
End Class
