Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The doctors under each speciality, in the database of the "EMR" connection string in web.config.
    ''' </summary>
    Public Class DoctorBLL

        Private Function OpenConnection() As Common.DbConnection
            Dim objSetting As Configuration.ConnectionStringSettings = Configuration.ConfigurationManager.ConnectionStrings("EMR")
            Dim objConnection As Common.DbConnection = Common.DbProviderFactories.GetFactory(objSetting.ProviderName).CreateConnection()
            objConnection.ConnectionString = objSetting.ConnectionString
            objConnection.Open()
            Return objConnection
        End Function

        ''' <summary>Makes a command, in the transaction when one is given, whose parameters are given as name, value pairs.</summary>
        Private Function CreateCommand(ByVal objConnection As Common.DbConnection, ByVal objTransaction As Common.DbTransaction, ByVal sql As String, ByVal ParamArray nameValues() As Object) As Common.DbCommand
            Dim objCommand As Common.DbCommand = objConnection.CreateCommand()
            objCommand.Transaction = objTransaction
            objCommand.CommandText = sql
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                Dim objParameter As Common.DbParameter = objCommand.CreateParameter()
                objParameter.ParameterName = nameValues(i)
                objParameter.Value = nameValues(i + 1)
                objCommand.Parameters.Add(objParameter)
            Next
            Return objCommand
        End Function

        ''' <summary>
        ''' One row for each doctor of the speciality, or for the doctor doCode alone when it is not
        ''' empty. AsstDoCode and DocRank are set where the doctor is saved under the speciality, and
        ''' MainDoCName on the row of the saved head of department.
        ''' </summary>
        Public Function EMR_GetDepartmentHead(ByVal spCode As String, ByVal doCode As String) As DataTable
            Dim dtDoctors As New DataTable
            Using objConnection As Common.DbConnection = OpenConnection()
                Dim objAdapter As Common.DbDataAdapter = Common.DbProviderFactories.GetFactory(objConnection).CreateDataAdapter()
                objAdapter.SelectCommand = CreateCommand(objConnection, Nothing,
                    "SELECT D.DO_CODE, D.DOC_NAME, D.DOC_QUAL, D.DOC_REGNO, D.DOC_MOBILE, D.DOC_EMAIL, " &
                    "S.DOC_RANK AS DocRank, S.DO_CODE AS AsstDoCode, " &
                    "CASE WHEN D.DO_CODE IN (SELECT HEAD_DO_CODE FROM SPECIALITY_DOCTORS WHERE SP_CODE = @SpCode) THEN D.DOC_NAME END AS MainDoCName " &
                    "FROM DOCTORS D LEFT JOIN SPECIALITY_DOCTORS S ON S.SP_CODE = D.SP_CODE AND S.DO_CODE = D.DO_CODE " &
                    "WHERE D.SP_CODE = @SpCode AND (@DoCode = '' OR D.DO_CODE = @DoCode) ORDER BY D.DOC_NAME",
                    "@SpCode", spCode, "@DoCode", doCode)
                objAdapter.Fill(dtDoctors)
            End Using
            Return dtDoctors
        End Function

        ''' <summary>The transaction of DeleteDoctorUnderSpeciality, until SaveDoctorUnderSpeciality ends it.</summary>
        Private objDeleteTransaction As Common.DbTransaction

        ''' <summary>
        ''' Removes the doctors saved under the head's speciality, in a transaction that
        ''' SaveDoctorUnderSpeciality commits with the new rows, or rolls back when it fails.
        ''' </summary>
        Public Sub DeleteDoctorUnderSpeciality(ByVal objHead As Domain.DoctorDto, ByVal lstDoctors As List(Of Domain.DoctorDto))
            objDeleteTransaction = OpenConnection().BeginTransaction()
            CreateCommand(objDeleteTransaction.Connection, objDeleteTransaction, "DELETE FROM SPECIALITY_DOCTORS WHERE SP_CODE = @SpCode", "@SpCode", objHead.SpCode).ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Writes the head's registration number, email and mobile to the head's doctor record and
        ''' one row for each doctor under the speciality. Returns False, with the failure logged and
        ''' nothing written or deleted, when any of it can't be written.
        ''' </summary>
        Public Function SaveDoctorUnderSpeciality(ByVal objHead As Domain.DoctorDto, ByVal lstDoctors As List(Of Domain.DoctorDto)) As Boolean
            Try
                Using objConnection As Common.DbConnection = If(objDeleteTransaction Is Nothing, OpenConnection(), objDeleteTransaction.Connection)
                    Using objTransaction As Common.DbTransaction = If(objDeleteTransaction, objConnection.BeginTransaction())
                        objDeleteTransaction = Nothing
                        If CreateCommand(objConnection, objTransaction, "UPDATE DOCTORS SET DOC_REGNO = @RegNo, DOC_EMAIL = @Email, DOC_MOBILE = @Mobile WHERE DO_CODE = @DoCode",
                            "@RegNo", objHead.DocRegNo, "@Email", objHead.DocEmail, "@Mobile", objHead.DocPhone, "@DoCode", objHead.DoCode).ExecuteNonQuery() = 0 Then
                            Throw New ApplicationException("No doctor with code '" + objHead.DoCode + "' to save as head of department")
                        End If
                        For Each objDoctor As Domain.DoctorDto In lstDoctors
                            CreateCommand(objConnection, objTransaction, "INSERT INTO SPECIALITY_DOCTORS (DEPT_CODE, SP_CODE, HEAD_DO_CODE, DO_CODE, DOC_QUAL, DOC_RANK) VALUES (@DeptCode, @SpCode, @HeadDoCode, @DoCode, @Qual, @Rank)",
                                "@DeptCode", objDoctor.DepartmentCode, "@SpCode", objDoctor.SpCode, "@HeadDoCode", objHead.DoCode,
                                "@DoCode", objDoctor.DoCode, "@Qual", objDoctor.DocQualification, "@Rank", objDoctor.DocRank).ExecuteNonQuery()
                        Next
                        objTransaction.Commit()
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Dim objgen As New GenFunction()
                objgen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message, ex, "", "")
                Return False
            End Try
        End Function

    End Class
End Namespace
