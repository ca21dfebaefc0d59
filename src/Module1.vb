Imports System.Text
Imports System.IO
''' <summary>
''' Holds the shared state and helpers for a desktop app whose data lives in a password-protected
''' Access database under the user's Documents folder. sEnvPath must be set first (lfWriteCSIDL does
''' this), because lpExistDir and DBCon both build their paths from it. lpExistDir creates the
''' drariTo2013 folder and copies in a DATA.mdb if it is missing. Each ListView loader calls DBCon,
''' which replaces the shared Cnn with a newly opened connection, then reads rows with a data reader
''' into the control. The remaining helpers read and write INI values, build a machine string from
''' the system drive's volume serial, and encrypt or decode strings.
''' </summary>
Module Module1

    Public strTempid, lsNO, lssms As String
    Public sItmname As String
    Public sSubitem As String
    Public sSubitem2 As String
    Public sSubitem3 As String
    Public sSubitem4 As String
    Public sSubitem5 As String
    Public sSubitem6 As String
    Public iItmIND As Integer
    Public ssOperation As String
    ''' <summary>
    ''' Documents folder path; DBCon and lpExistDir append drariTo2013 to it, so it must be set
    ''' before either runs.
    ''' </summary>
    Public sEnvPath As String
    ''' <summary>
    ''' Shared connection that is reassigned by every DBCon and lfRCountNEW call, so it refers to
    ''' whichever connection was created last.
    ''' </summary>
    Public Cnn As OleDb.OleDbConnection
    Public sConnString, sImpmsg As String
    Public strailString As String
    Public sRegtoStr, sIdentify As String
    Public msgOperation As String
    ''' <summary>
    ''' Stores the connection string in sConnString, which lfRCountNEW reuses. If Open fails the
    ''' error is swallowed and Cnn stays closed, so the caller's next ExecuteReader throws and the
    ''' caller's Catch shows the message.
    ''' </summary>
    Public Sub DBCon()
        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sEnvPath & "\" & "drariTo2013\DATA.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Cnn = New OleDb.OleDbConnection(sConnString)

        Try
            Cnn.Open()

        Catch exp As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Fills Ctrl with one row per customer, sorted by name; an empty sCategory lists every
    ''' customer, otherwise only that category.
    ''' </summary>
    Public Sub lpLOADCONTACTS(ByVal Ctrl As ListView, Optional ByVal sCategory As String = "")
        Dim lstItem As New ListViewItem
        Dim lstItem1 As New ListViewItem
        Dim oDBCmd As New OleDb.OleDbCommand
        Dim myDataReader As OleDb.OleDbDataReader
        Dim sCmd As String

        Ctrl.Items.Clear()

        If sCategory = "" Then

            sCmd = "SELECT NAME,CUSTOMERCATE,STREET1,STREET2,CITY,PIN,MOBILENO FROM CUSTOMERMASTERGENERAL ORDER BY NAME ASC"
        Else
            sCmd = "SELECT NAME,CUSTOMERCATE,STREET1,STREET2,CITY,PIN,MOBILENO FROM CUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=? ORDER BY NAME ASC"

        End If
        Try
            Call DBCon()
            oDBCmd = New OleDb.OleDbCommand(sCmd, Cnn)
            ' OLE DB binds parameters by position, so the single ? is filled only when the
            ' filtered query was chosen.
            If sCategory <> "" Then oDBCmd.Parameters.AddWithValue("?", sCategory)
            myDataReader = oDBCmd.ExecuteReader()
            If myDataReader.HasRows Then
                Do While myDataReader.Read()
                    ' Subitems are added in the order name, mobile, category, street1, street2,
                    ' city, pin, which differs from the SELECT order, so the ListView's columns
                    ' must follow this order.
                    lstItem = Ctrl.Items.Add(myDataReader.Item("NAME"))
                    lstItem.SubItems.Add(myDataReader.Item("MOBILENO"))
                    lstItem.SubItems.Add(myDataReader.Item("CUSTOMERCATE"))
                    lstItem.SubItems.Add(myDataReader.Item("STREET1"))
                    lstItem.SubItems.Add(myDataReader.Item("STREET2"))
                    lstItem.SubItems.Add(myDataReader.Item("CITY"))
                    lstItem.SubItems.Add(myDataReader.Item("PIN"))

                Loop
            End If
            myDataReader.Close()
            oDBCmd.Dispose()
        Catch exp As Exception
            ' Shows the error and closes the command's connection; items added before the failure
            ' stay in the list.
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            oDBCmd.Connection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Lists every customer category with a second column holding its customer count, found by
    ''' running a COUNT query for each category while the outer reader is still open on the same
    ''' connection.
    ''' </summary>
    Public Sub lpLOADCNTGRP(ByVal Ctrl As ListView)
        Dim lstItem As New ListViewItem
        Dim lstItem1 As New ListViewItem
        Dim oDBCmd As New OleDb.OleDbCommand
        Dim oDBCmnd1 As New OleDb.OleDbCommand
        Dim myDataReader, myDataReader1 As OleDb.OleDbDataReader

        Dim clnh As ColumnHeader
        clnh = New ColumnHeader
        Ctrl.Items.Clear()

        Try
            Call DBCon()
            oDBCmd = New OleDb.OleDbCommand("SELECT cATEGORY FROM cUSTOMERCATEGORYMASTER ", Cnn)
            myDataReader = oDBCmd.ExecuteReader()
            If myDataReader.HasRows Then
                Do While myDataReader.Read()

                    lstItem = Ctrl.Items.Add(myDataReader.Item("cATEGORY"))

                    oDBCmnd1 = New OleDb.OleDbCommand("SELECT COUNT(nAME) AS X FROM cUSTOMERMASTERGENERAL WHERE cUSTOMERCATE=?", Cnn)
                    oDBCmnd1.Parameters.AddWithValue("?", myDataReader.Item("cATEGORY"))
                    myDataReader1 = oDBCmnd1.ExecuteReader()
                    If myDataReader1.HasRows Then
                        myDataReader1.Read()
                        ' A category with 3 customers shows "3"; one with none shows "-" rather
                        ' than 0.
                        If myDataReader1.Item("X") > 0 Then
                            lstItem.SubItems.Add(myDataReader1.Item("X"))
                        Else
                            lstItem.SubItems.Add("-")
                        End If

                        oDBCmnd1.Dispose()
                        myDataReader1.Close()
                    End If

                Loop
            End If
            myDataReader.Close()
            oDBCmd.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            oDBCmd.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Counts matching rows by filling a DataSet and returning the row count. sWhereField is
    ''' inserted as raw SQL, so callers pass a full condition such as "mESSAGENAME&lt;&gt;''". It
    ''' needs sConnString from an earlier DBCon call, and it replaces Cnn with its own new
    ''' connection.
    ''' </summary>
    Public Function lfRCountNEW(ByVal sSelectField As String, ByVal sTable As String, ByVal sWhereField As String, Optional ByVal sAndField As String = "") As Long
        Dim myDataSet As New DataSet
        Dim myDataAdapter As OleDb.OleDbDataAdapter
        Dim sSQL As String
        sSQL = "SELECT " & sSelectField & " FROM " & sTable & " WHERE " & sWhereField
        Cnn = New OleDb.OleDbConnection(sConnString)
        Cnn.Open()

        myDataAdapter = New OleDb.OleDbDataAdapter(sSQL, Cnn)
        myDataAdapter.Fill(myDataSet, "OLEDB Temp Table")
        myDataAdapter.Dispose()
        lfRCountNEW = myDataSet.Tables(0).Rows.Count
    End Function

    ''' <summary>
    ''' Fills Ctrl with message names and their categories; an empty sCategory lists all messages,
    ''' otherwise only those in that category.
    ''' </summary>
    Public Sub lpLOADMSG(ByVal Ctrl As ListView, Optional ByVal sCategory As String = "")
        Dim lstItem As New ListViewItem
        Dim lstItem1 As New ListViewItem
        Dim oDBCmd As New OleDb.OleDbCommand
        Dim icount As Integer
        Dim lRec As Long
        icount = 1
        Dim myDataReader As OleDb.OleDbDataReader
        Dim sCmd As String

        Ctrl.Items.Clear()

        If sCategory = "" Then

            sCmd = "SELECT MESSAGENAME,MESSAGECATEGORY FROM MESSAGEMASTER"
        Else
            sCmd = "SELECT MESSAGENAME,MESSAGECATEGORY FROM MESSAGEMASTER WHERE MESSAGECATEGORY=?"

        End If
        Try
            Call DBCon()
            oDBCmd = New OleDb.OleDbCommand(sCmd, Cnn)
            If sCategory <> "" Then oDBCmd.Parameters.AddWithValue("?", sCategory)
            myDataReader = oDBCmd.ExecuteReader()
            If myDataReader.HasRows Then
                ' Runs only when the reader has rows, and it opens a new connection into Cnn while
                ' myDataReader is still reading from the previous one.
                lRec = lfRCountNEW("mESSAGENAME", "mESSAGEMASTER", "mESSAGENAME<>''")
                Do While myDataReader.Read()

                    lstItem = Ctrl.Items.Add(myDataReader.Item("MESSAGENAME"))
                    lstItem.SubItems.Add(myDataReader.Item("MESSAGECATEGORY"))
                    icount += 1
                Loop
            End If
            myDataReader.Close()
            oDBCmd.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            oDBCmd.Connection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as lpLOADCNTGRP, but for message categories: each row shows the category and
    ''' its message count, or "-" when the count is zero.
    ''' </summary>
    Public Sub lpLOADMSGGRP(ByVal Ctrl As ListView)
        Dim lstItem As New ListViewItem
        Dim lstItem1 As New ListViewItem
        Dim oDBCmd As New OleDb.OleDbCommand
        Dim oDBCmnd1 As New OleDb.OleDbCommand
        Dim myDataReader, myDataReader1 As OleDb.OleDbDataReader

        Dim clnh As ColumnHeader
        clnh = New ColumnHeader
        Ctrl.Items.Clear()

        Try
            Call DBCon()
            oDBCmd = New OleDb.OleDbCommand("SELECT cATEGORY FROM mESSAGECATEGORYMASTER ", Cnn)
            myDataReader = oDBCmd.ExecuteReader()
            If myDataReader.HasRows Then
                Do While myDataReader.Read()

                    lstItem = Ctrl.Items.Add(myDataReader.Item("cATEGORY"))

                    oDBCmnd1 = New OleDb.OleDbCommand("SELECT COUNT(mESSAGENAME) AS X FROM mESSAGEMASTER WHERE mESSAGECATEGORY=?", Cnn)
                    oDBCmnd1.Parameters.AddWithValue("?", myDataReader.Item("cATEGORY"))
                    myDataReader1 = oDBCmnd1.ExecuteReader()
                    If myDataReader1.HasRows Then
                        myDataReader1.Read()
                        If myDataReader1.Item("X") > 0 Then
                            lstItem.SubItems.Add(myDataReader1.Item("X"))
                        Else
                            lstItem.SubItems.Add("-")
                        End If

                        oDBCmnd1.Dispose()
                        myDataReader1.Close()
                    End If

                Loop
            End If
            myDataReader.Close()
            oDBCmd.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            oDBCmd.Connection.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Needs Cnn to have been assigned by DBCon or lfRCountNEW; closes it only when it is open, so
    ''' repeated calls do nothing.
    ''' </summary>
    Public Sub CloseCon()

        If Cnn.State = ConnectionState.Open Then
            Cnn.Close()
        End If

    End Sub
    ''' <summary>
    ''' Reads through the Windows profile API into a 500-character buffer, so longer values come
    ''' back truncated, and a missing key returns an empty string.
    ''' </summary>
    Public Function readINI(ByVal sSection As String, ByVal sKey As String, ByVal sFile As String) As String
        Dim sRet As New StringBuilder(500)
        GetPrivateProfileString(sSection, sKey, "", sRet, sRet.Capacity, sFile)

        Return sRet.ToString
    End Function
    Public Sub writeINI(ByVal sSection As String, ByVal sKey As String, ByVal sFile As String, ByVal sValue As String)

        WritePrivateProfileString(sSection, sKey, sValue, sFile)
    End Sub

    ''' <summary>
    ''' Sets sEnvPath as a side effect and returns the path. It returns False only if the folder
    ''' lookup throws, and sEnvPath keeps its earlier value in that case.
    ''' </summary>
    Public Function lfWriteCSIDL()
        Try
            sEnvPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            lfWriteCSIDL = sEnvPath
        Catch exp As Exception
            lfWriteCSIDL = False
        End Try

    End Function

    ''' <summary>
    ''' Creates the data folder if needed and copies the template DATA.mdb from the application
    ''' folder only when no database exists there, so user data is never overwritten. Any I/O error
    ''' is swallowed.
    ''' </summary>
    Public Sub lpExistDir(ByVal sPath As String)
        Try
            If Directory.Exists(sPath & "\" & "drariTo2013") = True Then
            Else
                Dim MyDirectory As DirectoryInfo = Directory.CreateDirectory(sPath & "\" & "drariTo2013")
            End If
            If Not File.Exists(sPath & "\drariTo2013\DATA.mdb") Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DATA.mdb"), sPath & "\drariTo2013\DATA.mdb")
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Joins the drive string and the registered-to name with a caret and encrypts the result with
    ''' sPWD as the password.
    ''' </summary>
    Public Function lfCall(ByVal sHDD As String, ByVal sPWD As String, ByVal sREGTO As String)
        Dim strTemp As String
        strTemp = AES_Encrypt(sHDD & Chr(94) & sREGTO, sPWD)
        Return strTemp
    End Function
    ''' <summary>
    ''' Returns sAp, sVe and the system drive's volume serial number joined by carets.
    ''' </summary>
    Public Function lpgetHdd()
        Dim iHdd As Integer
        Dim sGDD As String
        Dim bBool As Boolean

        Dim lpVolumeNameBuffer As New System.Text.StringBuilder(256)
        Dim lpFileSystemNameBuffer As New System.Text.StringBuilder(256)

        bBool = GetVolumeInformation(Environment.GetEnvironmentVariable("SystemDrive") & "\", lpVolumeNameBuffer, lpVolumeNameBuffer.Capacity, iHdd, 0, 0, lpFileSystemNameBuffer, lpFileSystemNameBuffer.Capacity)
        ' The serial is an unsigned 32-bit value read into a signed Integer, so it can be
        ' negative; for example, -5 becomes "5".
        sGDD = Math.Abs(iHdd).ToString
        Return sAp & Chr(94) & sVe & Chr(94) & sGDD

    End Function
    ''' <summary>
    ''' Derives a 32-byte AES key from the MD5 digest of the ASCII password, encrypts the ASCII
    ''' input in ECB mode with the default padding, and returns Base64. Any exception yields an
    ''' empty string. Non-ASCII characters in either string are turned into '?' before use.
    ''' </summary>
    Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
        End Try
        Return encrypted
    End Function

    ''' <summary>
    ''' Splits the input on dots, reads each piece as hex, divides it by 11 and appends that
    ''' character code. For example, "2CB" is 715, 715 / 11 = 65, which gives "A".
    ''' </summary>
    Public Function Dec(ByRef strdata As String) As String
        Dim sValue() As String = Nothing
        Dim I As Integer
        Dim BufferStr As String = Nothing
        sValue = Split(strdata, ".")
        For I = LBound(sValue) To UBound(sValue)
            ' The / operator yields a Double, which is implicitly rounded to an Integer for Chr. A
            ' piece that is not valid hex makes CInt throw, and the exception reaches the caller.
            BufferStr = BufferStr + Chr((CInt("&h" & sValue(I)) / 11))
        Next I
        Dec = BufferStr
    End Function

End Module
