Imports System.Data
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Writes a start.dat as DataFile reads it: a DataSet with the tables Parameters (ParameterName,
''' ParameterValue) and Files (FileName, CopyToDirectory, CopyToGAC, FileVersionControl), saved
''' with its schema and encrypted with Rijndael (256-bit block and key).
''' </summary>
Friend Module StartDat
    Public Sub Write(ByVal strFile As String, ByVal oParameters As IDictionary(Of String, Object), ParamArray aFiles As Object()())
        Using oData As New DataSet()
            Dim oParameterTable As DataTable = oData.Tables.Add("Parameters")
            oParameterTable.Columns.Add("ParameterName")
            oParameterTable.Columns.Add("ParameterValue")
            For Each oPair As KeyValuePair(Of String, Object) In oParameters
                oParameterTable.Rows.Add(oPair.Key, oPair.Value)
            Next
            Dim oFileTable As DataTable = oData.Tables.Add("Files")
            For Each strColumn As String In {"FileName", "CopyToDirectory", "CopyToGAC", "FileVersionControl"}
                oFileTable.Columns.Add(strColumn)
            Next
            For Each aFile As Object() In aFiles
                oFileTable.Rows.Add(aFile)
            Next
            Using oRijndael As New RijndaelManaged()
                oRijndael.BlockSize = 256
                oRijndael.KeySize = 256
                Using oStream As New FileStream(strFile, FileMode.Create)
                    Using oCrypto As New CryptoStream(oStream, oRijndael.CreateEncryptor(Encoding.ASCII.GetBytes("REPLACE_WITH_32_CHAR_KEY_0000000"), Encoding.ASCII.GetBytes("REPLACE_WITH_32_CHAR_IV_00000000")), CryptoStreamMode.Write)
                        oData.WriteXml(oCrypto, XmlWriteMode.WriteSchema)
                    End Using
                End Using
            End Using
        End Using
    End Sub
End Module
