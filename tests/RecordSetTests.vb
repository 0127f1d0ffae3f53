''' <summary>
''' The record sets that goFC gives: how they move, read and write.
''' </summary>
<TestFixture>
Public Class RecordSetTests
    <Test>
    Public Sub RecordSetIsWrittenToAFileACSVAndALine()
        Dim loRS As IRecordSetBase = goFC.Execute("Select TypeNo, TypeName From MenuType Order By TypeNo")
        ' WriteToLine with False and ";" gives only the current row, which is the first one after
        ' Order By, with its fields joined by the separator.
        Assert.AreEqual("1;麵類", loRS.WriteToLine(False, ";"))
        Dim lsFile As String = System.IO.Path.GetTempFileName()
        ' Both writes go to the same temporary file, and the expected lines show that the second
        ' one appends. First come the title line and quoted rows from WriteToCSV, then the
        ' tab-joined rows. Each write covers all three rows, even after WriteToLine has read the
        ' first.
        Assert.IsTrue(loRS.WriteToCSV(lsFile, "MenuType"))
        Assert.IsTrue(loRS.WriteToFile(lsFile, "", True, False, vbTab))
        Assert.AreEqual({"MenuType", """1"",""麵類""", """2"",""飯類""", """3"",""飲料""", "1" & vbTab & "麵類", "2" & vbTab & "飯類", "3" & vbTab & "飲料"}, File.ReadAllLines(lsFile))
        ' A path inside a folder that does not exist makes WriteToFile return False rather than
        ' throw.
        Assert.IsFalse(loRS.WriteToFile(lsFile & ".missing/MenuType.txt", System.Text.Encoding.UTF8))
    End Sub

    <Test>
    Public Sub MovesStopAtTheEndsOfEmptyAndFullSets()
        Dim loEmpty As IRecordSetBase = goFC.Execute("Select TypeNo From MenuType Where TypeNo Is Null")
        Assert.IsTrue(loEmpty.IsNull And loEmpty.EOF)
        ' Or, unlike OrElse, evaluates every operand, so all four moves run on the empty set and
        ' each must return False.
        Assert.IsFalse(loEmpty.MoveFirst() Or loEmpty.MoveLast() Or loEmpty.MoveNext() Or loEmpty.MovePrevious())
        Assert.IsTrue(loEmpty.EOF)

        Dim loRS As IRecordSetBase = goFC.Execute("Select TypeNo From MenuType Order By TypeNo")
        Assert.IsFalse(loRS.IsNull)
        Assert.IsTrue(loRS.MoveLast())
        Assert.AreEqual("3", loRS(0))
        ' Moving past the last row returns False and sets EOF. MovePrevious from there lands back
        ' on row 3, not row 2.
        Assert.IsFalse(loRS.MoveNext())
        Assert.IsTrue(loRS.EOF)
        Assert.IsTrue(loRS.MovePrevious())
        Assert.AreEqual("3", loRS(0))
        Assert.IsTrue(loRS.MoveFirst())
        Assert.IsFalse(loRS.MovePrevious())
        Assert.AreEqual("1", loRS(0))
    End Sub

    <Test>
    Public Sub FieldsAreFoundInAnyCaseWithNullsAndTypes()
        Dim loRS As IRecordSetBase = goFC.Execute("Select PriceCap, Sum(Qty) As SumQty, Max(FileDate) As LastDate From OrderI Where PriceCap Is Null Group By PriceCap")
        ' Field names match in any case. A Null group key reads as Nothing, while the sum and the
        ' date come back as strings.
        Assert.IsNull(loRS("PRICECAP"))
        Assert.AreEqual("2", loRS("SumQty"))
        Assert.AreEqual("2024/03/31 17:00:00", loRS("lastdate"))
        Assert.AreEqual(-1, loRS.IndexOf("Amt"))
        Assert.AreEqual({FitsDataType.Text, FitsDataType.Numeric, FitsDataType.DateTime}, {loRS.DataType(0), loRS.DataType(1), loRS.DataType(2)})
    End Sub
End Class
