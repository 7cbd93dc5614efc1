' The data path every job rests on: Module1's Getdata/IUD over the main database, with the Access
' SQL the code sends.
<Collection("forms")>
Public Class DataTests

    <Fact>
    Public Sub GetdataReadsWhatIudWrote()
        ' A fresh database for each test keeps rows from other tests out.
        TestApp.NewDatabase()
        ' IUD returns True when the statement runs; dates are stored as yyyyMMdd text.
        Assert.True(Module1.IUD("insert into diary(id,diary_date,sub,detail,related) values(1,'20261214','Visit','Call back','Asha')"))
        Dim ds As DataSet = Module1.Getdata("select * from diary where id=1")
        Assert.Equal("Call back", ds.Tables(0).Rows(0).Item("detail"))
        Assert.Equal(0, Module1.Getdata("select * from diary where sub='visitx'").Tables(0).Rows.Count)
        ' 'VISIT' finds 'Visit', so text comparisons ignore case.
        Assert.Equal(1, Module1.Getdata("select * from diary where sub='VISIT'").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub TopTakesTheFirstRowsInOrder()
        TestApp.NewDatabase()
        ' Rows are inserted out of order, so only the order by decides which row comes first.
        For Each n In {3, 1, 2}
            Module1.IUD("insert into diary(id,sub) values(" & n & ",'s" & n & "')")
        Next
        ' id > 1 leaves 3 and 2, desc puts 3 first, and top 1 keeps only that row.
        Dim ds As DataSet = Module1.Getdata("select top 1 * from diary where id > 1 order by id desc")
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        Assert.Equal("s3", ds.Tables(0).Rows(0).Item("sub"))
    End Sub

    <Fact>
    Public Sub AccessFunctionsWork()
        TestApp.NewDatabase()
        Module1.IUD("insert into Registration(reg_no,reg_name,reg_dob) values(7,'Asha','19800315')")
        Module1.IUD("insert into contact(id1,cname) values('12','Ravi')")
        ' right('19800315',4) is '0315', which is >= '0301', so the row is returned.
        Dim row As DataRow = Module1.Getdata("select Ucase(reg_name) as u, right(reg_dob,4) as md, left(reg_name,2) as l2, len(reg_name) as n from Registration where right(reg_dob,4) >= '0301'").Tables(0).Rows(0)
        Assert.Equal("ASHA", row("u"))
        Assert.Equal("0315", row("md"))
        Assert.Equal("As", row("l2"))
        Assert.Equal(4, CInt(row("n")))
        ' val turns the text '12' into a number so that max compares numerically; adding 1 gives
        ' the next id, 13.
        Assert.Equal(13, CInt(Module1.Getdata("select max(val(id1)) as m from contact").Tables(0).Rows(0)("m")) + 1)
    End Sub

    <Fact>
    Public Sub DuplicatedColumnsAreNamedByTableOrAlias()
        TestApp.NewDatabase()
        Module1.IUD("insert into Registration(reg_no,reg_name) values(5,'Asha')")
        Module1.IUD("insert into Registration_d(reg_no,examination_date,check_by) values(5,'20261214',1)")
        Module1.IUD("insert into Registration_gt(reg_no,pg_code,pg_regdc) values(5,1,'Lab')")
        ' reg_no is in both tables, so each copy is named table.column, while reg_name, found only
        ' once, keeps its plain name.
        Dim t As DataTable = Module1.Getdata("select registration.*,registration_d.* from registration,registration_d where registration.reg_no=registration_d.reg_no").Tables(0)
        Assert.Equal(5, CInt(t.Rows(0)("registration.reg_no")))
        Assert.Equal(5, CInt(t.Rows(0)("registration_d.reg_no")))
        Assert.Equal("Asha", t.Rows(0)("reg_name"))
        ' pg_regdc is selected twice from the same alias and is still read by its plain name;
        ' columns under reg.* take the alias as their prefix.
        t = Module1.Getdata("select gt.pg_regdc,gt.pg_code,gt.pg_regdc,reg.*,registration_d.* from Registration_gt as gt,Registration as reg,registration_d where gt.reg_no = reg.reg_no and registration_d.reg_no = reg.reg_no").Tables(0)
        Assert.Equal("Lab", t.Rows(0)("pg_regdc"))
        Assert.Equal(5, CInt(t.Rows(0)("reg.reg_no")))
    End Sub

End Class
