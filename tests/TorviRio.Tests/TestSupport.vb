Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' The tests share one database file and the program's default form instances: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh torvirio.mdb beside the tests, made from the program's torvirio.sql, where App.config's
''' SQLstr points; and a blank card on the encoder stand-in.
''' </summary>
Public Module TestDb
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Reset()
        Dim file As String = Path.Combine(Folder, "torvirio.mdb")
        SqliteConnection.ClearAllPools()
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(IO.File.ReadAllText(Path.Combine(Folder, "torvirio.sql")), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim card As String = Path.Combine(Folder, "card.txt")
        IO.File.WriteAllText(card, "")
        Environment.SetEnvironmentVariable("TORVIRIO_CARD", card)
    End Sub

    ''' <summary>Runs SQL on the test database (to lay out rooms for a test).</summary>
    Public Sub Exec(ByVal sql As String)
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "torvirio.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The first value SQL finds in the test database.</summary>
    Public Function Query(ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "torvirio.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Two buildings, two floors, two sorts and four rooms, all empty and clean.</summary>
    Public Sub AddRooms()
        Exec("insert into room_building values (1,'A栋'),(2,'B栋');" &
             "insert into room_floor values (1,'一楼'),(2,'二楼');" &
             "insert into room_sort values ('01','标准间',200,0),('02','套房',500,2);" &
             "insert into rooms values ('1101','01',1,1,-1,-1,0,0),('1102','02',1,1,-1,-1,0,0)," &
             "('1201','01',1,2,-1,-1,0,0),('2101','01',2,1,-1,-1,0,0);")
    End Sub
End Module

''' <summary>
''' Answers the message boxes the program's code shows while an action runs: each takes the next
''' button text given ("OK" once they run out), and the texts shown are returned in order.
''' </summary>
Public Module MsgBoxes
    Public Function Answer(ByVal action As Action, ByVal ParamArray buttons() As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim answers As New Queue(Of String)(buttons)
        Dim timer As New Timer With {.Interval = 30}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                                       Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       shown.Add(CStr(text.GetValue(f)))
                                       Dim want As String = If(answers.Count > 0, answers.Dequeue(), "OK")
                                       For Each b As Button In f.Controls.OfType(Of Button)()
                                           If b.Text = want Then b.PerformClick()
                                       Next
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return shown
    End Function
End Module
