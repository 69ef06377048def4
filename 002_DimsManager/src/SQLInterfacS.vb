' Wraps one SqlConnection and a local DataSet to move inspection and measurement records between
' memory and a SQL Server database. The constructor builds an in-memory Inspections table and a
' Measurements table. GetDataFromSQL and GetReportFromSQL fill those tables from the database, and
' SendDSToSQL appends their rows back to it. InitSQLTables and SendDSToSQL create the server
' tables. Each of these public workflows calls Connect first and Close last. The lower-level
' helpers (SQLCommand, SQLSelect, TableExist and the SQLCommand* inserts) expect the shared
' connection to be open already. Further insert helpers encode images as JPEG into image-typed
' parameters.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Public Class SQLInterfacS
    ''' <summary>
    ''' The single connection shared by every method; Connect reopens it with the current connection
    ''' string, and Close releases it after each workflow.
    ''' </summary>
    Dim con As New SqlConnection
    ''' <summary>
    ''' Local cache that all load and save methods index by position: Tables(0) is Inspections and
    ''' Tables(1) is Measurements.
    ''' </summary>
    Dim mDS As DataSet
    ''' <summary>
    ''' Must be set through ConnString before the first Connect, since Connect applies it to the
    ''' connection on every call.
    ''' </summary>
    Dim mConnString As String

    ''' <summary>
    ''' Builds the local schema. Its column positions are what GetDataFromSQL, GetReportFromSQL and
    ''' SendDSToSQL address by index, so adding or reordering columns shifts every Rw(n) used there.
    ''' </summary>
    Public Sub New()
        Dim TTableI As DataTable
        Dim TUIDCol, TDateCol, TPassCol, TCol1, TCol2, TCol3, TCol4, TCol5, TCol6, TCol7, TCol8, TCol9, TCol10, TCol11, TCol12, TCol13, TCol14, TCol15, TCol16, TCol17, TCol18, TCol19, TCol20 As DataColumn
        Dim TTableM As DataTable
        Dim TMIDCol, TIdInsp, TDimName, TDimEval, TNom, TLT, TUT, TMeas, TPass As DataColumn

        mDS = New DataSet
        ' Population of local data structures
        ' Inspections data
        TTableI = New DataTable("Inspections")
        mDS.Tables.Add(TTableI)
        ' Local names differ from the server names (InspectionID here versus CH_ID there); the
        ' load and save methods map them by position, not by name.
        TUIDCol = New DataColumn("InspectionID", System.Type.GetType("System.Int64"))
        TDateCol = New DataColumn("InspectionDate", System.Type.GetType("System.DateTime"))
        TPassCol = New DataColumn("Pass", System.Type.GetType("System.Boolean"))
        TCol1 = New DataColumn("C1", System.Type.GetType("System.String"))
        TCol2 = New DataColumn("C2", System.Type.GetType("System.String"))
        TCol3 = New DataColumn("C3", System.Type.GetType("System.String"))
        TCol4 = New DataColumn("C4", System.Type.GetType("System.String"))
        TCol5 = New DataColumn("C5", System.Type.GetType("System.String"))
        TCol6 = New DataColumn("C6", System.Type.GetType("System.String"))
        TCol7 = New DataColumn("C7", System.Type.GetType("System.String"))
        TCol8 = New DataColumn("C8", System.Type.GetType("System.String"))
        TCol9 = New DataColumn("C9", System.Type.GetType("System.String"))
        TCol10 = New DataColumn("C10", System.Type.GetType("System.String"))
        TCol11 = New DataColumn("C11", System.Type.GetType("System.String"))
        TCol12 = New DataColumn("C12", System.Type.GetType("System.String"))
        TCol13 = New DataColumn("C13", System.Type.GetType("System.String"))
        TCol14 = New DataColumn("C14", System.Type.GetType("System.String"))
        TCol15 = New DataColumn("C15", System.Type.GetType("System.String"))
        TCol16 = New DataColumn("C16", System.Type.GetType("System.String"))
        TCol17 = New DataColumn("C17", System.Type.GetType("System.String"))
        TCol18 = New DataColumn("C18", System.Type.GetType("System.String"))
        TCol19 = New DataColumn("C19", System.Type.GetType("System.String"))
        TCol20 = New DataColumn("C20", System.Type.GetType("System.String"))
        ' Adding a second row with an InspectionID already present raises a constraint error,
        ' which is reached during GetDataFromSQL if the server holds duplicate CH_ID values.
        TUIDCol.Unique = True
        TTableI.Columns.Add(TUIDCol)
        TTableI.Columns.Add(TDateCol)
        TTableI.Columns.Add(TPassCol)
        TTableI.Columns.Add(TCol1)
        TTableI.Columns.Add(TCol2)
        TTableI.Columns.Add(TCol3)
        TTableI.Columns.Add(TCol4)
        TTableI.Columns.Add(TCol5)
        TTableI.Columns.Add(TCol6)
        TTableI.Columns.Add(TCol7)
        TTableI.Columns.Add(TCol8)
        TTableI.Columns.Add(TCol9)
        TTableI.Columns.Add(TCol10)
        TTableI.Columns.Add(TCol11)
        TTableI.Columns.Add(TCol12)
        TTableI.Columns.Add(TCol13)
        TTableI.Columns.Add(TCol14)
        TTableI.Columns.Add(TCol15)
        TTableI.Columns.Add(TCol16)
        TTableI.Columns.Add(TCol17)
        TTableI.Columns.Add(TCol18)
        TTableI.Columns.Add(TCol19)
        TTableI.Columns.Add(TCol20)

        ' An upper bound of 1 gives a two-element array; only element 0 is filled with the key
        ' column.
        Dim primaryKeyI(1) As DataColumn
        primaryKeyI(0) = TUIDCol
        TTableI.PrimaryKey = primaryKeyI

        ' Called while the tables are still empty, so it only marks the schema as the unchanged
        ' baseline.
        mDS.AcceptChanges()

        ' Measurements data
        TTableM = New DataTable("Measurements")
        mDS.Tables.Add(TTableM)
        TMIDCol = New DataColumn("MeasurementID", System.Type.GetType("System.Int64"))
        TIdInsp = New DataColumn("InspectionID", System.Type.GetType("System.Int64"))
        TDimName = New DataColumn("DimName", System.Type.GetType("System.String"))
        TDimEval = New DataColumn("DimEval", System.Type.GetType("System.String"))
        TNom = New DataColumn("Nominal", System.Type.GetType("System.Double"))
        TLT = New DataColumn("LT", System.Type.GetType("System.Double"))
        TUT = New DataColumn("UT", System.Type.GetType("System.Double"))
        TMeas = New DataColumn("Measured", System.Type.GetType("System.Double"))
        TPass = New DataColumn("Pass", System.Type.GetType("System.Boolean"))

        ' AutoIncrement numbers rows added without an explicit ID; GetReportFromSQL overwrites it
        ' with the stored CH_MID.
        TMIDCol.Unique = True
        TMIDCol.AutoIncrement = True
        TTableM.Columns.Add(TMIDCol)
        TTableM.Columns.Add(TIdInsp)
        TTableM.Columns.Add(TDimName)
        TTableM.Columns.Add(TDimEval)
        TTableM.Columns.Add(TNom)
        ' UT is added before LT, so the local positions are 5 for UT and 6 for LT, matching the
        ' CH_UT, CH_LT order of the server table.
        TTableM.Columns.Add(TUT)
        TTableM.Columns.Add(TLT)
        TTableM.Columns.Add(TMeas)
        TTableM.Columns.Add(TPass)

        Dim primaryKeyM(1) As DataColumn
        primaryKeyM(0) = TMIDCol
        TTableM.PrimaryKey = primaryKeyM

        mDS.AcceptChanges()
    End Sub
    ''' <summary>
    ''' A replacement DataSet must keep the same table order and column layout, because every method
    ''' reaches its tables by index.
    ''' </summary>
    Public Property DS() As DataSet
        Get
            Return mDS
        End Get
        Set(value As DataSet)
            mDS = value
        End Set
    End Property
    Public Property ConnString() As String
        Get
            Return mConnString
        End Get
        Set(Str As String)
            mConnString = Str
        End Set
    End Property
    ' Test connection to SQL dB
    Public Function Connect() As Boolean
        ' The first Try only tests whether the string can build a SqlConnection, which throws on
        ' malformed text, before the shared connection is touched.
        Dim TConnStr As SqlConnection

        Try

            TConnStr = New SqlConnection(mConnString)
        Catch ex As Exception
            MsgBox("Connection string not valid:" & vbCrLf & vbCrLf & mConnString & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Connect = False
            Exit Function
        End Try
        ' Only SqlException is handled here; a failure of another type leaves this method by
        ' exception instead of returning False.
        Try
            ' Closing first lets Connect be called again while already open, as SendDSToSQL does,
            ' without an error from changing ConnectionString on an open connection.
            If con.State <> ConnectionState.Closed Then con.Close()
            con.ConnectionString = mConnString
            con.Open()
        Catch Ex As SqlException
            MessageBox.Show(Ex.Message)
            Connect = False
            Exit Function
        End Try
        Connect = True
    End Function
    ' Close conncetion
    Public Sub Close()
        ' Any error from closing is swallowed, so Close can be called on a connection that never
        ' opened.
        Try
            con.Close()
            While con.State = CType(-1, ConnectionState)
                Debug.Write("Wait for close")
            End While
        Catch ex As Exception
        End Try
    End Sub
    ' SQL table existence
    Public Function TableExist(ByVal tblName As String) As Boolean
        Dim dt As DataTable
        ' The "Tables" schema restrictions are catalog, schema, table name and table type; only
        ' index 2, the name, is set, so a match in any schema counts.
        Dim Vet(3) As String

        Vet(2) = tblName
        dt = con.GetSchema("Tables", Vet)
        ' Zero matching schema rows means the table is absent; one or more means it exists.
        If dt.Rows.Count = 0 Then Return False
        Return True
    End Function
    ' generic SQL command with feedback

    Public Function SQLCommand(ByVal SQL As String) As Integer
        ' Runs DDL or DML on the open connection and returns the affected-row count from
        ' ExecuteNonQuery; DDL such as CREATE TABLE returns -1.
        Dim Cm As SqlCommand

        Cm = con.CreateCommand
        Cm.CommandText = SQL
        Cm.CommandType = CommandType.Text
        SQLCommand = Cm.ExecuteNonQuery
    End Function

    ' JPEG Encoder helper routine
    Private Shared Function GetEncoderInfo(ByVal format As ImageFormat) As ImageCodecInfo
        ' Linear search of the installed encoders for one whose FormatID equals the format's Guid;
        ' the callers pass ImageFormat.Jpeg.
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        j = 0
        While j < encoders.Length
            If encoders(j).FormatID = format.Guid Then
                Return encoders(j)
            End If
            j += 1
        End While
        ' Reached only when no installed encoder handles the format.
        Return Nothing
    End Function

    ' SQL command specific for save a date into SQL table

    Public Function SQLSaveDate(ByVal TableName As String)
        ' The table name is concatenated into the SQL; only the value goes through a parameter.
        ' The table must have exactly one column, since VALUES lists one item.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_LastChange)"
        Dim DefCmd As New SqlCommand(SqlComm, con)
        ' The value is the current local time as culture-formatted text, not a DateTime.
        DefCmd.Parameters.AddWithValue("@CH_LastChange", Now.ToString)
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' SQL command involving single string
    Public Function SQLCommandStr(ByVal TableName As String, ByVal Str As String, ByVal KeyVal As String) As Integer
        ' The parameter name is built from KeyVal, so KeyVal must be valid as an SQL parameter
        ' identifier; the target table must have a single column.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@" & KeyVal & ")"
        Dim DefCmd As New SqlCommand(SqlComm, con)
        DefCmd.Parameters.AddWithValue("@" & KeyVal, Str)
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' SQL command involving inspection
    Public Function SQLCommandInsp(ByVal TableName As String, ByVal InspID As Integer, ByVal InspDate As DateTime, ByVal InspPass As Boolean,
                                   ByVal C1 As String, ByVal C2 As String, ByVal C3 As String, ByVal C4 As String, ByVal C5 As String,
                                   ByVal C6 As String, ByVal C7 As String, ByVal C8 As String, ByVal C9 As String, ByVal C10 As String,
                                   ByVal C11 As String, ByVal C12 As String, ByVal C13 As String, ByVal C14 As String, ByVal C15 As String,
                                   ByVal C16 As String, ByVal C17 As String, ByVal C18 As String, ByVal C19 As String, ByVal C20 As String) As Integer

        ' VALUES is positional with no column list, so the 23 items must follow the server table's
        ' column order: ID, date, pass, then C1 to C20 as InitSQLTables creates them.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_ID,@CH_Date,@CH_Pass,@CH_C1,@CH_C2,@CH_C3,@CH_C4,@CH_C5,@CH_C6,@CH_C7,@CH_C8,@CH_C9,@CH_C10,@CH_C11,@CH_C12,@CH_C13,@CH_C14,@CH_C15,@CH_C16,@CH_C17,@CH_C18,@CH_C19,@CH_C20)"
        Dim DefCmd As New SqlCommand(SqlComm, con)
        DefCmd.Parameters.AddWithValue("@CH_ID", InspID)
        DefCmd.Parameters.AddWithValue("@CH_Date", InspDate)
        ' In VB CType(True, Integer) is -1 and False is 0; Math.Abs turns these into 1 and 0 for
        ' the int CH_Pass column.
        DefCmd.Parameters.AddWithValue("@CH_Pass", Math.Abs(CType(InspPass, Integer)))
        DefCmd.Parameters.AddWithValue("@CH_C1", C1)
        DefCmd.Parameters.AddWithValue("@CH_C2", C2)
        DefCmd.Parameters.AddWithValue("@CH_C3", C3)
        DefCmd.Parameters.AddWithValue("@CH_C4", C4)
        DefCmd.Parameters.AddWithValue("@CH_C5", C5)
        DefCmd.Parameters.AddWithValue("@CH_C6", C6)
        DefCmd.Parameters.AddWithValue("@CH_C7", C7)
        DefCmd.Parameters.AddWithValue("@CH_C8", C8)
        DefCmd.Parameters.AddWithValue("@CH_C9", C9)
        DefCmd.Parameters.AddWithValue("@CH_C10", C10)
        DefCmd.Parameters.AddWithValue("@CH_C11", C11)
        DefCmd.Parameters.AddWithValue("@CH_C12", C12)
        DefCmd.Parameters.AddWithValue("@CH_C13", C13)
        DefCmd.Parameters.AddWithValue("@CH_C14", C14)
        DefCmd.Parameters.AddWithValue("@CH_C15", C15)
        DefCmd.Parameters.AddWithValue("@CH_C16", C16)
        DefCmd.Parameters.AddWithValue("@CH_C17", C17)
        DefCmd.Parameters.AddWithValue("@CH_C18", C18)
        DefCmd.Parameters.AddWithValue("@CH_C19", C19)
        DefCmd.Parameters.AddWithValue("@CH_C20", C20)
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' SQL command involving measurement

    Public Function SQLCommandMeas(ByVal TableName As String, ByVal MID As Integer, ByVal IID As Integer, ByVal DimName As String, ByVal DimEval As String,
                                   ByVal Nom As Double, ByVal UT As Double, ByVal LT As Double, ByVal Meas As Double, ByVal MeasPass As Boolean) As Integer

        ' Positional order here is MID, IID, name, eval, nominal, UT, LT, measured, pass, which
        ' matches the CREATE TABLE order used in InitSQLTables.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_MID,@CH_IID,@CH_DimName,@CH_DimEval,@CH_Nom,@CH_UT,@CH_LT,@CH_Mea,@CH_Pass)"
        Dim DefCmd As New SqlCommand(SqlComm, con)
        DefCmd.Parameters.AddWithValue("@CH_MID", MID)
        DefCmd.Parameters.AddWithValue("@CH_IID", IID)
        DefCmd.Parameters.AddWithValue("@CH_DimName", DimName)
        DefCmd.Parameters.AddWithValue("@CH_DimEval", DimEval)
        DefCmd.Parameters.AddWithValue("@CH_Nom", Nom)
        DefCmd.Parameters.AddWithValue("@CH_UT", UT)
        DefCmd.Parameters.AddWithValue("@CH_LT", LT)
        DefCmd.Parameters.AddWithValue("@CH_Mea", Meas)
        ' Same mapping as for inspections: True becomes 1 and False becomes 0.
        DefCmd.Parameters.AddWithValue("@CH_Pass", Math.Abs(CType(MeasPass, Integer)))
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' SQL command involving string and image
    Public Function SQLCommandStrImg(ByVal TableName As String, ByVal Str As String, ByVal Img As Image) As Integer
        Dim BMP As Bitmap
        ' A missing image is replaced by a 1x1 bitmap, so the image column always gets JPEG bytes
        ' rather than NULL.
        If (Img IsNot Nothing) Then
            BMP = New Bitmap(Img)
        Else
            BMP = New Bitmap(1, 1)
        End If

        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoder1 As System.Drawing.Imaging.EncoderParameter
        Dim myEncoder1Parameters As System.Drawing.Imaging.EncoderParameters
        Dim myImageCodecInfo As ImageCodecInfo = GetEncoderInfo(ImageFormat.Jpeg)
        myEncoder1Parameters = New EncoderParameters(1)
        ' Encoder.Quality runs from 0 to 100; 25 favours small stored size over image fidelity.
        myEncoder1 = New EncoderParameter(myEncoder, 25L)
        myEncoder1Parameters.Param(0) = myEncoder1

        ' The positional VALUES list means the target table must have exactly two columns: a name
        ' followed by an image.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_Family,@CH_FamilyImg)"
        Dim DefCmd As New SqlCommand(SqlComm, con)
        DefCmd.Parameters.AddWithValue("@CH_Family", Str)
        Dim ms As New System.IO.MemoryStream()
        ' The bitmap is encoded to JPEG in memory, and the resulting byte array is bound as a
        ' SqlDbType.Image parameter.
        BMP.Save(ms, myImageCodecInfo, myEncoder1Parameters)
        BMP.Dispose()
        Dim photo As Byte() = ms.ToArray
        Dim p1 As New SqlParameter("@CH_FamilyImg", SqlDbType.Image)
        p1.Value = photo
        DefCmd.Parameters.Add(p1)
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function
    ' SQL command involving two strings ans image
    Public Function SQLCommandStrStrImg(ByVal TableName As String, ByVal Str As String, ByVal Str1 As String, ByVal Img As Image) As Integer
        Dim BMP As Bitmap
        If (Img IsNot Nothing) Then
            BMP = New Bitmap(Img)
        Else
            BMP = New Bitmap(1, 1)
        End If
        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoder1 As System.Drawing.Imaging.EncoderParameter
        Dim myEncoder1Parameters As System.Drawing.Imaging.EncoderParameters
        Dim myImageCodecInfo As ImageCodecInfo = GetEncoderInfo(ImageFormat.Jpeg)

        myEncoder1Parameters = New EncoderParameters(1)
        myEncoder1 = New EncoderParameter(myEncoder, 25L)
        myEncoder1Parameters.Param(0) = myEncoder1

        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_Family,@CH_Part,@CH_PartImg)"
        ' The command is created without a connection and gets con assigned before execution; the
        ' effect matches passing con to the constructor.
        Dim DefCmd As New SqlCommand(SqlComm)
        DefCmd.Parameters.AddWithValue("@CH_Family", Str)
        DefCmd.Parameters.AddWithValue("@CH_Part", Str1)
        DefCmd.Connection = con
        Dim ms As New System.IO.MemoryStream()
        BMP.Save(ms, myImageCodecInfo, myEncoder1Parameters)
        BMP.Dispose()
        Dim photo As Byte() = ms.ToArray
        Dim p1 As New SqlParameter("@CH_PartImg", SqlDbType.Image)
        p1.Value = photo
        DefCmd.Parameters.Add(p1)
        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' SQL command involving program 
    Public Function SQLCommandPrg(ByVal TableName As String, ByVal Str As String, ByVal Str1 As String, ByVal Str2 As String, ByVal Img1 As Image, ByVal Img2 As Image, ByVal DS As DataSet,
                                  ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String,
                                  ByVal s7 As String, ByVal s8 As Integer) As Integer
        ' Each of the two images is copied or replaced by a 1x1 bitmap, then encoded separately as
        ' JPEG at quality 25.
        Dim BMP As Bitmap
        If (Img1 IsNot Nothing) Then
            BMP = New Bitmap(Img1)
        Else
            BMP = New Bitmap(1, 1)
        End If

        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoder1 As System.Drawing.Imaging.EncoderParameter
        Dim myEncoder1Parameters As System.Drawing.Imaging.EncoderParameters
        Dim myImageCodecInfo As ImageCodecInfo = GetEncoderInfo(ImageFormat.Jpeg)
        myEncoder1Parameters = New EncoderParameters(1)
        myEncoder1 = New EncoderParameter(myEncoder, 25L)
        myEncoder1Parameters.Param(0) = myEncoder1

        Dim BMP1 As Bitmap
        If (Img2 IsNot Nothing) Then
            BMP1 = New Bitmap(Img2)
        Else
            BMP1 = New Bitmap(1, 1)
        End If

        Dim myEncoder2 As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoder11 As System.Drawing.Imaging.EncoderParameter
        Dim myEncoder1Parameters1 As System.Drawing.Imaging.EncoderParameters
        Dim myImageCodecInfo1 As ImageCodecInfo = GetEncoderInfo(ImageFormat.Jpeg)
        myEncoder1Parameters1 = New EncoderParameters(1)
        myEncoder11 = New EncoderParameter(myEncoder2, 25L)
        myEncoder1Parameters1.Param(0) = myEncoder11
        ' Fourteen positional values. The image parameters are added after the others, but they
        ' bind by name, so only this VALUES order has to match the table's columns.
        Dim SqlComm As String = "INSERT INTO " & TableName & " VALUES(@CH_Family,@CH_Part,@CH_Program,@CH_programImg1,@CH_programImg2,@CH_ProgramSource,@CH_Denominazione,@CH_Disegno,@CH_Mescola,@CH_Commento,@CH_IndiceModifica,@CH_DataModifica,@CH_PP,@CH_Sottogruppo)"

        Dim DefCmd As New SqlCommand(SqlComm)
        DefCmd.Parameters.AddWithValue("@CH_Family", Str)
        DefCmd.Parameters.AddWithValue("@CH_Part", Str1)
        DefCmd.Parameters.AddWithValue("@CH_Program", Str2)
        ' The program data is flattened to text by ConvertDS before binding, so DS must hold a
        ' "Table1" with the columns ConvertDS reads.
        DefCmd.Parameters.AddWithValue("@CH_ProgramSource", ConvertDS(DS))
        DefCmd.Parameters.AddWithValue("@CH_Denominazione", s1)
        DefCmd.Parameters.AddWithValue("@CH_Disegno", s2)
        DefCmd.Parameters.AddWithValue("@CH_Mescola", s3)
        DefCmd.Parameters.AddWithValue("@CH_Commento", s4)
        DefCmd.Parameters.AddWithValue("@CH_IndiceModifica", s5)
        DefCmd.Parameters.AddWithValue("@CH_DataModifica", s6)
        DefCmd.Parameters.AddWithValue("@CH_PP", s7)
        ' s8 is bound as an integer, unlike the other trailing fields, which are strings.
        DefCmd.Parameters.AddWithValue("@CH_Sottogruppo", s8)


        DefCmd.Connection = con
        Dim ms As New System.IO.MemoryStream()
        BMP.Save(ms, myImageCodecInfo, myEncoder1Parameters)
        BMP.Dispose()
        Dim photo As Byte() = ms.ToArray
        Dim p1 As New SqlParameter("@CH_programImg1", SqlDbType.Image)
        p1.Value = photo
        DefCmd.Parameters.Add(p1)

        ' A fresh stream is used so the second image's bytes are not appended after the first
        ' image's.
        ms.Close()
        ms = New System.IO.MemoryStream()
        BMP1.Save(ms, myImageCodecInfo1, myEncoder1Parameters1)
        BMP1.Dispose()
        Dim photo1 As Byte() = ms.ToArray
        Dim p11 As New SqlParameter("@CH_programImg2", SqlDbType.Image)
        p11.Value = photo1
        DefCmd.Parameters.Add(p11)

        DefCmd.ExecuteNonQuery()
        Return 1
    End Function

    ' Helper to convert the program source code stored as dataset to a single string
    Public Function ConvertDS(ByVal DS As DataSet) As String
        ' Each row of "Table1" becomes three fields joined by Chr(14) and ended by vbCr. For
        ' example, a row (A, B, 5) gives A, Chr(14), B, Chr(14), 5, vbCr. An empty table gives "".
        Dim DR As DataRow
        ConvertDS = ""
        For Each DR In DS.Tables("Table1").Rows
            ' ToString turns DBNull fields into empty text, so the three-field layout holds even
            ' for blank cells.
            ConvertDS = ConvertDS & DR("Istruzione").ToString & Chr(14) & DR("Nome").ToString & Chr(14) & DR("Valore").ToString & vbCr
        Next
        Return ConvertDS
    End Function

    ' Select command to retrieve a full table
    Public Function SQLSelect(ByVal SQL As String) As SqlDataReader
        ' Returns an open reader on the shared connection, or Nothing after showing the error. The
        ' caller must close the reader before running another command on con.
        Dim Cm As SqlCommand

        Try
            Cm = con.CreateCommand
            Cm.CommandText = SQL
            Cm.CommandType = CommandType.Text
            SQLSelect = Cm.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            SQLSelect = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reloads only the Inspections table from the server. Measurements are cleared as well and are
    ''' loaded separately through GetReportFromSQL. It returns False if the connection or a row
    ''' conversion fails.
    ''' </summary>
    Public Function GetDataFromSQL() As Boolean
        Dim Lc As SqlDataReader
        Dim Rw As DataRow
        Dim Sql As String

        ' Any runtime error after this point jumps to L0, which reports it, closes the reader and
        ' connection, and returns False.
        On Error GoTo L0
        If Connect() = False Then
            Return False
        End If
        ' Clear empties both local tables while keeping their schema.
        mDS.Clear()
        Sql = "SELECT * FROM Inspections"
        Lc = SQLSelect(Sql)
        If Lc Is Nothing Then
            Close()
            MsgBox("Read error from DB. DB not intialized?", MsgBoxStyle.Critical)
            ' A failed read is shown to the user. True is still returned, so the caller can go on to
            ' create the tables (InitSQLTables).
            Return True
        End If

        While Lc.Read
            Rw = mDS.Tables(0).NewRow
            ' Server columns are read by name and stored by local position, 0 to 22, following the
            ' constructor's column order.
            Rw(0) = CInt(Lc("CH_ID"))
            ' The date goes through its string form and is parsed back by CDate under the current
            ' culture.
            Rw(1) = CDate(Lc("CH_Date").ToString)
            ' CBool maps the stored 1 or 0 to True or False, and CInt then gives -1 or 0 for the
            ' local Boolean Pass column.
            Rw(2) = CInt(CBool(Lc("CH_Pass")))
            Rw(3) = Lc("CH_C1").ToString
            Rw(4) = Lc("CH_C2").ToString
            Rw(5) = Lc("CH_C3").ToString
            Rw(6) = Lc("CH_C4").ToString
            Rw(7) = Lc("CH_C5").ToString
            Rw(8) = Lc("CH_C6").ToString
            Rw(9) = Lc("CH_C7").ToString
            Rw(10) = Lc("CH_C8").ToString
            Rw(11) = Lc("CH_C9").ToString
            Rw(12) = Lc("CH_C10").ToString
            Rw(13) = Lc("CH_C11").ToString
            Rw(14) = Lc("CH_C12").ToString
            Rw(15) = Lc("CH_C13").ToString
            Rw(16) = Lc("CH_C14").ToString
            Rw(17) = Lc("CH_C15").ToString
            Rw(18) = Lc("CH_C16").ToString
            Rw(19) = Lc("CH_C17").ToString
            Rw(20) = Lc("CH_C18").ToString
            Rw(21) = Lc("CH_C19").ToString
            Rw(22) = Lc("CH_C20").ToString

            mDS.Tables(0).Rows.Add(Rw)
        End While
        Lc.Close()
        Close()
        Return True
L0:
        MsgBox(Err.Description)
        ' Lc may still be Nothing when the error occurred before SQLSelect returned.
        If Lc IsNot Nothing Then Lc.Close()
        Close()
        Return False
    End Function
    ' Init of the SQL tables 
    Public Function InitSQLTables() As Boolean
        ' Drops and recreates both server tables, so any rows already stored there are discarded.
        Dim Sql As String
        If Connect() = False Then
            Return False
        End If
        If TableExist("Inspections") Then
            Sql = "DROP TABLE Inspections"
            SQLCommand(Sql)
        End If
        ' The column order of this statement fixes the positional VALUES order expected by
        ' SQLCommandInsp.
        Sql = "CREATE TABLE Inspections (CH_ID int, CH_Date datetime, CH_Pass int," &
                "CH_C1 varchar(255),CH_C2 varchar(255),CH_C3 varchar(255),CH_C4 varchar(255),CH_C5 varchar(255),CH_C6 varchar(255),CH_C7 varchar(255),CH_C8 varchar(255),CH_C9 varchar(255),CH_C10 varchar(255)," &
                "CH_C11 varchar(255),CH_C12 varchar(255),CH_C13 varchar(255),CH_C14 varchar(255),CH_C15 varchar(255),CH_C16 varchar(255),CH_C17 varchar(255),CH_C18 varchar(255),CH_C19 varchar(255),CH_C20 varchar(255) )"
        SQLCommand(Sql)

        If TableExist("Measurements") Then
            Sql = "DROP TABLE Measurements"
            SQLCommand(Sql)
        End If
        ' The order CH_UT before CH_LT here is the order SQLCommandMeas relies on.
        Sql = "CREATE TABLE Measurements (CH_MID int, CH_IID int, CH_DimName varchar(255), CH_DimEval varchar(255), CH_Nom float, CH_UT float, CH_LT float, CH_Mea float, CH_Pass int)"
        SQLCommand(Sql)
        Close()
        Return True
    End Function
    ' Save the local dataset st in the SL dB
    Public Function SendDSToSQL() As Boolean
        ' Appends the whole local dataset to the server. It creates missing tables, finds the
        ' highest stored CH_ID, then inserts inspections and measurements using that value plus 1
        ' as the inspection ID.
        Dim Sql As String
        Dim Lc As SqlDataReader
        Dim ID As Integer
        Dim Rw As DataRow
        Dim MeasCount As Integer

        If Connect() = False Then
            Return False
        End If

        ' First assure the table is created
        If TableExist("Inspections") Then
        Else
            ' Only created when absent, so existing server rows are kept, unlike InitSQLTables.
            Sql = "CREATE TABLE Inspections (CH_ID int, CH_Date datetime, CH_Pass int," &
                "CH_C1 varchar(255),CH_C2 varchar(255),CH_C3 varchar(255),CH_C4 varchar(255),CH_C5 varchar(255),CH_C6 varchar(255),CH_C7 varchar(255),CH_C8 varchar(255),CH_C9 varchar(255),CH_C10 varchar(255)," &
                "CH_C11 varchar(255),CH_C12 varchar(255),CH_C13 varchar(255),CH_C14 varchar(255),CH_C15 varchar(255),CH_C16 varchar(255),CH_C17 varchar(255),CH_C18 varchar(255),CH_C19 varchar(255),CH_C20 varchar(255) )"
            SQLCommand(Sql)
        End If
        If TableExist("Measurements") Then
        Else
            Sql = "CREATE TABLE Measurements (CH_MID int, CH_IID int, CH_DimName varchar(255), CH_DimEval varchar(255), CH_Nom float, CH_UT float, CH_LT float, CH_Mea float, CH_Pass int)"
            SQLCommand(Sql)
        End If
        ' Each phase closes and reopens the connection; a reader left open would otherwise block
        ' the inserts on the same connection.
        Close()
        ' Retrieve last inspection id
        Connect()
        Sql = "SELECT * FROM Inspections"
        Lc = SQLSelect(Sql)
        ' A missing table is reported to the user and the method returns False.
        If Lc Is Nothing Then
            Close()
            MsgBox("Tabella Inspections missing!", MsgBoxStyle.Critical)
            Return False
        End If
        ' Starting at 0 means an empty server table gives the ID 1 to the new data.
        ID = 0

        While Lc.Read
            ' Keeps the maximum CH_ID seen. For example, stored IDs 3, 7 and 5 leave ID at 7, so
            ' the new rows are written with 8.
            If Lc("CH_ID") > ID Then
                ID = Lc("CH_ID")
            End If
        End While
        Lc.Close()
        Close()
        ' Now up to ID is last saved.
        ' Now open and copy...
        ' Copy inspection data
        Connect()
        For Each Rw In mDS.Tables(0).Rows
            ' The local InspectionID in Rw(0) is not sent; the ID comes from the server maximum
            ' computed above.
            SQLCommandInsp("Inspections", ID + 1, CType(Rw(1), DateTime), CType(Rw(2), Boolean),
                           Rw(3).ToString(), Rw(4).ToString(), Rw(5).ToString(), Rw(6).ToString(), Rw(7).ToString(),
                           Rw(8).ToString(), Rw(9).ToString(), Rw(10).ToString(), Rw(11).ToString(), Rw(12).ToString(),
                           Rw(13).ToString(), Rw(14).ToString(), Rw(15).ToString(), Rw(16).ToString(), Rw(17).ToString(),
                           Rw(18).ToString(), Rw(19).ToString(), Rw(20).ToString(), Rw(21).ToString(), Rw(22).ToString())
        Next
        ' Copy measurements
        MeasCount = 0
        ' Measurement IDs restart at 1 on each call and are numbered in local row order,
        ' regardless of the local MeasurementID values.
        For Each Rw In mDS.Tables(1).Rows
            MeasCount = MeasCount + 1
            ' Local column 5 goes to CH_UT and column 6 to CH_LT; GetReportFromSQL reads CH_UT
            ' back into 5 and CH_LT into 6, so positions round-trip and match the local columns
            ' UT (5) and LT (6).
            SQLCommandMeas("Measurements", MeasCount, ID + 1, CType(Rw(2), String), CType(Rw(3), String), CType(Rw(4), Double),
                           CType(Rw(5), Double), CType(Rw(6), Double), CType(Rw(7), Double), CType(Rw(8), Boolean))
        Next
        Close()
        Return True
    End Function
    ' Retrieve report data from the SQL (only measurements)
    Public Function GetReportFromSQL(ByVal SelInsp As Integer) As Boolean
        ' Replaces the local measurements with those stored for one inspection ID. It returns
        ' False on a connection, read or conversion error.
        Dim Lc As SqlDataReader
        Dim Rw As DataRow
        Dim Sql As String

        On Error GoTo L0
        If Connect() = False Then
            Return False
        End If

        ' DS is the property over mDS, so this clears the same Measurements table the constructor
        ' built.
        DS.Tables(1).Clear()
        ' SelInsp is an Integer, so the quoted text is always digits, and SQL Server converts it
        ' when comparing with the int CH_IID column.
        Sql = "SELECT * FROM Measurements WHERE  CH_IID='" & SelInsp.ToString & "'"
        Lc = SQLSelect(Sql)
        If Lc Is Nothing Then
            Close()
            MsgBox("Errore nella lettura DB (o DB non inizializzato)!", MsgBoxStyle.Critical)
            Return False
        End If
        While Lc.Read
            Rw = DS.Tables(1).NewRow
            Rw(0) = CInt(Lc("CH_MID"))
            Rw(1) = CInt(Lc("CH_IID"))
            Rw(2) = Lc("CH_DimName").ToString
            Rw(3) = Lc("CH_DimEval").ToString
            ' The float values are stored without casting; the local Double columns take them
            ' directly.
            Rw(4) = Lc("CH_Nom")
            Rw(5) = Lc("CH_UT")
            Rw(6) = Lc("CH_LT")
            Rw(7) = Lc("CH_Mea")
            ' The stored 1 or 0 becomes True or False for the local Pass column.
            Rw(8) = CBool(Lc("CH_Pass"))
            DS.Tables(1).Rows.Add(Rw)
        End While
        Lc.Close()
        Close()
        Return True
' Same error path as in GetDataFromSQL: report the error, close any open reader and the
' connection, and return False.
L0:
        MsgBox(Err.Description)
        If Lc IsNot Nothing Then Lc.Close()
        Close()
        Return False
    End Function
End Class
