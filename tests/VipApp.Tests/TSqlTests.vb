''' <summary>
''' The program's T-SQL, sent as the program sends it through GetDateSet/RunCommSql, gives the
''' results SQL Server gave (the data host translates it). One test per construct group.
''' </summary>
Public Class TSqlTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this login runs before every
    ''' test. It runs inside Ui.Run so that each GetDateSet and RunCommSql call goes through an
    ''' admin session.
    ''' </summary>
    Public Sub New()
        Ui.Run(Sub() Assert.True(Session.Login("admin", "admin")))
    End Sub

    <Fact>
    Public Sub TopAndUnionOrderedByAQualifiedColumn()
        Ui.Run(Sub()
                   ' Top 1 must cut the result to a single row even when Chain_Infor has more than
                   ' one branch.
                   Dim ds As DataSet = GetDateSet("SELECT Top 1 Chain_No,Chain_Name FROM Chain_Infor Order By Chain_No ASC")
                   Assert.Equal(1, ds.Tables(0).Rows.Count)
                   ' The second UNION branch selects the same constant row once for every
                   ' Chain_Infor row, and UNION merges those copies into one. IdTemp 0 sorts '全部'
                   ' ahead of branch 001's name. Order By also names Chain_No, which is not in the
                   ' select list, and the query must still run.
                   ds = GetDateSet("Select 1 As IdTemp,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor Where Chain_No='001' UNION Select 0 As IdTemp,'全部' As ItemText,'' As ItemNo From Chain_Infor Order By IdTemp,Chain_No")
                   Assert.Equal({"全部", "总店"}, ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ItemText"))).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub DateFunctionsConvertAndLen()
        Ui.Run(Sub()
                   ' End_Time is GetDate()+1, one day after Start_Time. The 'tsql-date' remark is
                   ' how the next query finds this row.
                   Assert.True(RunCommSql("Insert Into Used_Record(User_Name,Start_Time,End_Time,Remarks,Chain_No) Values('tsql',GetDate(),(GetDate()+1),'tsql-date','001')"))
                   ' The datediff gives 1. Convert style 120 into varchar(10) keeps 'yyyy-mm-dd',
                   ' and Right(…,5) leaves 'mm-dd'. len('tsql') is 4. The DateAdd filter keeps
                   ' only rows started within the last hour.
                   Dim ds As DataSet = GetDateSet("Select datediff(day,Start_Time,End_Time) As Days,Right(convert(varchar(10),End_Time,120),5) As MD,len(User_Name) As L From Used_Record Where Remarks='tsql-date' And Start_Time>DateAdd(hour,-1,GetDate())")
                   Dim row As DataRow = ds.Tables(0).Rows(0)
                   Assert.Equal(1, CInt(row("Days")))
                   Assert.Equal(Now.AddDays(1).ToString("MM-dd"), CStr(row("MD")))
                   Assert.Equal(4, CInt(row("L")))
               End Sub)
    End Sub

    <Fact>
    Public Sub IfNotExistsInsertsOnce()
        Ui.Run(Sub()
                   ' There is no space between the closing bracket and Insert. The guard and the
                   ' insert still parse as one statement.
                   Dim sql As String = "If Not Exists(Select List_No From Pmbasic_Inform Where Basic_Type='译码' And Item_Value='一')Insert Into Pmbasic_Inform(Basic_Type,Item_Value,Item_Temp) Values('译码','一','')"
                   Assert.True(RunCommSql(sql))
                   ' On the second run the Exists check finds the row from the first run, so the
                   ' count stays at 1.
                   Assert.True(RunCommSql(sql))
                   Assert.Equal("1", DataHost.Scalar("select count(*) from Pmbasic_Inform where Basic_Type = '译码'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteWithoutFrom()
        Ui.Run(Sub()
                   Assert.True(RunCommSql("Insert Into Pmbasic_Inform(Basic_Type,Item_Value,Item_Temp) Values('译码删','二','')"))
                   ' Delete takes the table name directly, without From.
                   Assert.True(RunCommSql("Delete Pmbasic_Inform Where Basic_Type='译码删'"))
                   Assert.Equal("0", DataHost.Scalar("select count(*) from Pmbasic_Inform where Basic_Type = '译码删'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExecuteProcedure()
        Ui.Run(Sub()
                   ' The procedure gets its arguments by position. The asserted 115.00 is the
                   ' balance the procedure itself books for TS001, read back from VIP_Main.
                   Assert.True(RunCommSql("EXECUTE VIP_AddPayForVal '001','TS001','','admin','现金',100,5,'译码测试','',''"))
                   Assert.Equal("115.00", DataHost.Scalar("select VIP_LiftSum from VIP_Main where VIP_No = 'TS001'"))
               End Sub)
    End Sub
End Class
