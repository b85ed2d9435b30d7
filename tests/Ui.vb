Imports System.Reflection
Imports System.Data.SqlServerCe
Imports Inventarios

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test as the program runs: on a UI thread of its own, whose forms are the My.Forms
''' default instances, over a new Invent.sdf, answering the modal windows it opens.
''' </summary>
Module Ui
    Public Messages As New List(Of String)
    Public ReadOnly Db As String = New Sql().GetAppPath() & "Invent.sdf"

    Function Forms() As Inventarios.My.MyProject.MyForms
        Return Inventarios.My.MyProject.Forms
    End Function

    Sub RunUi(ByVal body As Action, Optional ByVal fresh As Boolean = True)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               Try
                                                   Messages.Clear()
                                                   If File.Exists(Db) Then File.Delete(Db)
                                                   If fresh Then Call New Sql().cTable()
                                                   body()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Runs the steps in turn, one a tick of the message loop, each until it finds its window.</summary>
    Sub Steps(ByVal ParamArray todo() As Func(Of Boolean))
        Dim queue As New Queue(Of Func(Of Boolean))(todo)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   If queue.Count = 0 Then
                                       timer.Stop()
                                   ElseIf queue.Peek()() Then
                                       queue.Dequeue()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    Function Answer(ByVal result As DialogResult) As Func(Of Boolean)
        Return Function()
                   Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                   If box Is Nothing Then Return False
                   Messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                   box.Controls.OfType(Of Button).First(Function(b) b.Text = result.ToString()).PerformClick()
                   Return True
               End Function
    End Function

    Function Press(Of T As Form)(ByVal button As String) As Func(Of Boolean)
        Return Function()
                   Dim dialog As Form = Application.OpenForms.OfType(Of T).LastOrDefault()
                   If dialog Is Nothing OrElse Not dialog.Visible Then Return False
                   ' Clicked once this tick is over, so that the windows that the click opens are answered too.
                   dialog.BeginInvoke(New MethodInvoker(AddressOf CType(dialog.Controls(button), Button).PerformClick))
                   Return True
               End Function
    End Function

    ''' <summary>Raises a control's event as a user's key or click does.</summary>
    Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>Lets the window manager activate the forms just shown, as a user's pause does.</summary>
    Sub Settle()
        Dim until As Date = Now.AddMilliseconds(500)
        While Now < until
            Application.DoEvents()
        End While
    End Sub

    Sub Enter(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    ''' <summary>Runs the SQL; a query gives its column r of each row, as text.</summary>
    Function Rows(ByVal sql As String) As List(Of String)
        Dim ssceconn As New SqlCeConnection("Data Source= " & Db)
        ssceconn.Open()
        Dim reader As SqlCeDataReader = New SqlCeCommand(sql, ssceconn).ExecuteReader()
        Dim found As New List(Of String)
        While reader.Read()
            found.Add(reader("r").ToString())
        End While
        ssceconn.Close()
        Return found
    End Function
End Module
