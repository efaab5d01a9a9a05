Imports System.Data.SqlClient
Imports Microsoft.Office.Interop.Access.Dao
''' <summary>
''' Grades the paper held in DS_TK after hand-in, writes the result to examHisM (STATE 8) and
''' shows KS_View. Choice, fill-in and true/false rows get PF √ or ×; operation questions run
''' each line of op_answ on the student's file through DAO, a line passing when it returns a row;
''' their mark is op_fen x passed / lines, to one decimal.
''' </summary>
Friend Class KS_Over
    Dim KSCmd As SqlCommand

    Private Sub KS_Over_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Refresh()
        For i As Integer = 1 To 6 : Score(i) = 0 : FX(i) = "" : Next
        If KS_TM(1) Then Mark(DS_TK.Tables("chk"), 1, "chk")
        If KS_TM(2) Then Mark(DS_TK.Tables("fill"), 2, "fill")
        If KS_TM(3) Then Mark(DS_TK.Tables("jud"), 3, "jud")
        For i As Integer = 4 To 6
            If KS_TM(i) Then MarkOP(i)
        Next
        Dim ZCJ As Single = Score(1) + Score(2) + Score(3) + Score(4) + Score(5) + Score(6)
        KSCmd = New SqlCommand("Update examHisM Set CJ1=@CJ1,CJ2=@CJ2,CJ3=@CJ3,CJ4=@CJ4,CJ5=@CJ5,CJ6=@CJ6,ZCJ=@ZCJ,ZZCJ=@ZZCJ,ANS1=@ANS1,ANS2=@ANS2,ANS3=@ANS3,ANS4=@ANS4,ANS5=@ANS5,ANS6=@ANS6,PFTime=GetDate(),STATE='8' Where HisID=@HisID", KSDLConn)
        For i As Integer = 1 To 6
            KSCmd.Parameters.AddWithValue("@CJ" & i, Score(i))
            KSCmd.Parameters.AddWithValue("@ANS" & i, FX(i))
        Next
        KSCmd.Parameters.AddWithValue("@ZCJ", ZCJ)
        KSCmd.Parameters.AddWithValue("@ZZCJ", ZCJ * mf / ZSCORE)
        KSCmd.Parameters.AddWithValue("@HisID", HisID)
        Try
            KSDLConn.Open() : KSCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("保存考试成绩失败！" & ex.Message, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            KSDLConn.Close()
        End Try
        KS_STATE = "8"
        KS_View.Show()
        Me.Close()
    End Sub

    ' A row is right when its answer matches: chk_au = chk_answ, jud_au = jud_answ, and for
    ' fill-in each of its fill_num blanks, trimmed. FX(T) lists the marks of each row.
    Private Sub Mark(ByVal DT As DataTable, ByVal T As Integer, ByVal P As String)
        Dim Right As Boolean, Marks As New List(Of String)
        For Each DR As DataRow In DT.Rows
            If P = "fill" Then
                Right = True
                For k As Integer = 1 To DR("fill_num")
                    If (DR("fill_au" & k) & "").Trim <> (DR("fill_ans" & k) & "").Trim Then Right = False
                Next
            Else
                Right = (DR(P & "_au") & "") = (DR(P & "_answ") & "")
            End If
            DR("PF") = IIf(Right, "√", "×")
            If Right Then Score(T) += DR(P & "_fen")
            Marks.Add(IIf(Right, DR(P & "_fen"), 0))
        Next
        FX(T) = String.Join(",", Marks)
    End Sub

    Private Sub MarkOP(ByVal T As Integer)
        Dim DR As DataRow = DS_TK.Tables("op").Rows.Find(KS_TNO(T))
        Dim Lines() As String = (DR("op_answ") & "").Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim Passed As Integer = 0, DB As Database = Nothing
        Try
            DB = New DBEngine().OpenDatabase(KS_opFN(T - 4))
        Catch ex As Exception
            FX(T) = KS_opFN(T - 4) & " 文件不存在或不能打开，本题 0 分。"
            Exit Sub
        End Try
        For k As Integer = 0 To Lines.Length - 1
            Dim Pass As Boolean = False
            Try
                Dim RS As Recordset = DB.OpenRecordset(Lines(k))
                Pass = Not RS.EOF : RS.Close()
            Catch ex As Exception
            End Try
            If Pass Then Passed += 1
            FX(T) &= (k + 1) & ". " & Lines(k) & "  " & IIf(Pass, "√", "×") & vbCrLf
        Next
        DB.Close()
        If Lines.Length > 0 Then Score(T) = Math.Round(DR("op_fen") * Passed / Lines.Length, 1)
    End Sub
End Class
