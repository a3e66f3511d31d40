' A stand-in for System.Data.OleDb (the Jet 4.0 and sqloledb providers), written for this program, that
' hands the SQL on to SQLite through Mono.Data.Sqlite. This file holds the Jet functions the program's SQL
' calls and SQLite lacks, registered as SQLite functions with Jet's meaning: DateValue, Year, Month, Day,
' Len, Val and IIf. Dates travel as ISO text (see OleDbSql.vb), so DateValue gives 'yyyy-MM-dd'.
' A function never throws into SQLite: a value it cannot read gives NULL.
Namespace Global.System.Data.OleDb

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="DateValue", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetDateValue
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d As DateTime
            If Not OleDbJetFunctions.TryDate(args(0), d) Then Return DBNull.Value
            Return OleDbJetSql.IsoText(d.Date)
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Year", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetYear
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d As DateTime
            If Not OleDbJetFunctions.TryDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Year)
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Month", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetMonth
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d As DateTime
            If Not OleDbJetFunctions.TryDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Month)
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Day", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetDay
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d As DateTime
            If Not OleDbJetFunctions.TryDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Day)
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Len", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetLen
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Byte() Then Return CLng(CType(v, Byte()).Length)
            Return CLng(OleDbJetFunctions.AsText(v).Length)
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="Val", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetVal
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Convert.ToDouble(v)
            Return OleDbJetSql.JetVal(OleDbJetFunctions.AsText(v))
        End Function
    End Class

    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="IIf", Arguments:=3, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend NotInheritable Class OleDbJetIIf
        Inherits Global.Mono.Data.Sqlite.SqliteFunction
        Public Sub New()
        End Sub
        Public Overrides Function Invoke(args() As Object) As Object
            Dim c As Object = args(0)
            Dim truth As Boolean
            If c Is Nothing OrElse TypeOf c Is DBNull Then
                truth = False
            ElseIf TypeOf c Is Long OrElse TypeOf c Is Double Then
                truth = Convert.ToDouble(c) <> 0
            Else
                truth = OleDbJetSql.JetVal(OleDbJetFunctions.AsText(c)) <> 0
            End If
            Return If(truth, args(1), args(2))
        End Function
    End Class

    Friend NotInheritable Class OleDbJetFunctions
        Private Shared registered As Boolean

        Friend Shared ReadOnly FunctionTypes As Type() = {
            GetType(OleDbJetDateValue), GetType(OleDbJetYear), GetType(OleDbJetMonth), GetType(OleDbJetDay),
            GetType(OleDbJetLen), GetType(OleDbJetVal), GetType(OleDbJetIIf)}

        ''' <summary>Mono.Data.Sqlite finds the functions itself in the assemblies that reference it; if it
        ''' did not, they are registered here once (checked on a memory database).</summary>
        Friend Shared Sub EnsureRegistered()
            If registered Then Return
            registered = True
            Dim found As Boolean = False
            Try
                Using probe As New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=:memory:")
                    probe.Open()
                    Using c As Global.Mono.Data.Sqlite.SqliteCommand = probe.CreateCommand()
                        c.CommandText = "SELECT Len('ab')"
                        found = Convert.ToInt64(c.ExecuteScalar()) = 2
                    End Using
                End Using
            Catch ex As Exception
                found = False
            End Try
            If Not found Then
                For Each t As Type In FunctionTypes
                    Global.Mono.Data.Sqlite.SqliteFunction.RegisterFunction(t)
                Next
            End If
        End Sub

        Friend Shared Function TryDate(v As Object, ByRef d As DateTime) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            Try
                If TypeOf v Is DateTime Then
                    d = CDate(v)
                    Return True
                End If
                If TypeOf v Is Long OrElse TypeOf v Is Double Then
                    d = DateTime.FromOADate(Convert.ToDouble(v))
                    Return True
                End If
                ' Text is read as ISO, then as M/d/yyyy, then as any en-US date, whatever the
                ' machine's culture. Jet's DateValue reads text by the system's regional settings,
                ' so on a day-first system Jet takes '03/04/2021' as 3 April, where this stub
                ' gives 4 March.
                Return OleDbJetSql.TryParseDate(AsText(v), d)
            Catch ex As ArgumentException
                Return False
            End Try
        End Function

        Friend Shared Function AsText(v As Object) As String
            If TypeOf v Is String Then Return CStr(v)
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
