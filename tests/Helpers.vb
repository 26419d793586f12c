Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Form_Main as Sub Main does, reaches its private handlers and fields, and answers the
''' modal dialogs that an action opens, as a user would.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Private Const Members As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>The messages shown by the last Answering call, in order.</summary>
    Protected Messages As New List(Of String)
    ''' <summary>What each file dialog gets typed into it, in order; Nothing cancels it.</summary>
    Protected Paths As New Queue(Of String)
    ''' <summary>Called with each Form_Pref or Form_FolderSelect that opens.</summary>
    Protected OnForm As Action(Of Form)
    Private ReadOnly answered As New HashSet(Of Form)
    ''' <summary>Exceptions thrown while a control handled a message, such as a paint.</summary>
    Private ReadOnly errors As New List(Of Exception)

    Public Sub New()
        AddHandler Application.ThreadException, AddressOf Caught
    End Sub

    Private Sub Caught(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        errors.Add(e.Exception)
    End Sub

    Protected Function Start() As Form_Main
        ' The empty data folder that the build makes beside the exe.
        IO.Directory.CreateDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dat"))
        Dim f As Form_Main = Global.PocketGearGear.My.MyProject.Forms.Form_Main
        Answering(Sub() f.Show())
        Return f
    End Function

    Protected Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim t = target.GetType()
        Do While t.GetField(name, Members) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, Members).GetValue(target)
    End Function

    Protected Shared Function Handler(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Members).Invoke(target, args)
    End Function

    ''' <summary>A press, a move by (dx, dy) and a release of the left button on a control.</summary>
    Protected Shared Sub Drag(ByVal target As Control, ByVal dx As Integer, ByVal dy As Integer)
        For Each step1 In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, 100 + If(step1 = "OnMouseDown", 0, dx), 30 + If(step1 = "OnMouseDown", 0, dy), 0)
            GetType(Control).GetMethod(step1, Members).Invoke(target, New Object() {e})
        Next
    End Sub

    ''' <summary>Runs action, answering every dialog it opens, and returns the messages shown.</summary>
    Protected Function Answering(ByVal action As Action) As List(Of String)
        Messages.Clear()
        answered.Clear()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Answer
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Dispose()
        End Try
        Return Messages
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        ' A dialog object may be shown again once it has closed.
        answered.RemoveWhere(Function(o) Not o.Visible)
        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not o.Visible OrElse Not answered.Add(o) Then Continue For
            Select Case o.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(Field(o, "msgbox_text")))
                    o.Close()
                Case "DialogForm"
                    Dim dialog As Object = Field(o, "owner")
                    Dim path As String = If(Paths.Count > 0, Paths.Dequeue(), Nothing)
                    If path Is Nothing Then o.Close() : Continue For
                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = path
                    o.BeginInvoke(New Action(AddressOf CType(Field(dialog, "openSaveButton"), Button).PerformClick))
                Case "Form_Pref", "Form_FolderSelect"
                    ' Run after this tick, so that the dialogs the form opens are answered too; a
                    ' failed step closes the form and fails the test.
                    o.BeginInvoke(New Action(Sub()
                                                 Try
                                                     OnForm(o)
                                                 Catch ex As Exception
                                                     errors.Add(ex)
                                                     o.Close()
                                                 End Try
                                             End Sub))
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
            o.Dispose()
        Next
        RemoveHandler Application.ThreadException, AddressOf Caught
        If errors.Count > 0 Then Throw errors(0)
    End Sub
End Class
