' Keeps the connection settings typed into this form in ini.csv, a single comma-separated line
' written by the Save button and read back by read_ini_file, which matches each field to a text
' box by its position. On load, the form also fills the token boxes from acctkn.xml. Both files
' are opened by relative name, so they are resolved against the current working directory.
Imports System.IO
Imports System.Xml
Public Class frmAuth
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim ini As String() = New String(2) {}
        ini(0) = txtConsumer.Text
        ini(1) = txtConsumerKey.Text
        ' False overwrites the file, so ini.csv ends up with just one line, in the field order
        ' read_ini_file reads. The relative name resolves against the current working directory.
        Dim writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("ini.csv", False)
        ' Ten values are written at fixed positions 0 to 9, and read_ini_file reads them back by
        ' the same indexes, so the order here and there must stay the same.
        writer.WriteLine(ini(0) & "," & ini(1) & "," & txtAuthDatabase.Text & "," & txtSPPKey.Text & "," & txtV2Family.Text & "," & txtV2DiscGrp.Text & "," & txtV2Customer.Text & "," & txtV2SalesRepKey.Text & "," & txtV2CusShp2Key.Text & "," & txtlV2MultiKey.Text)
        ' Closing the writer flushes the line to disk before the form closes.
        writer.Close()
        MsgBox("Save Complete")
        Me.Close()

    End Sub
    Private Sub frmAuth_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim FILE_NAME As String = "acctkn.xml"

        ' The reader walks every node once. For each of the five element names it recognises, Read
        ' moves to the node just after the start tag, normally the element's text, and that text
        ' is trimmed into the matching box.
        Using reader As XmlReader = System.Xml.XmlReader.Create(FILE_NAME)
            Dim settings As New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            While (reader.Read())
                If reader.IsStartElement Then
                    If reader.Name = "AccessToken" Then
                        If reader.Read Then
                            txtToken.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "ExpiresIn" Then
                        If reader.Read Then
                            txtExpire.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "Scope" Then
                        If reader.Read Then
                            txtScope.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "SessionId" Then
                        If reader.Read Then
                            txtSessionId.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "ConsumerUid" Then
                        If reader.Read Then
                            txtUid.Text = reader.Value.Trim()
                        End If
                    End If
                End If
            End While
        End Using
    End Sub
    Public Sub read_ini_file()
        'read ini file
        Dim Counter As Integer
        Counter = 0
        ' The parser splits each line on commas. Every row overwrites the same boxes, so the last
        ' valid row in the file is the one that stays.
        Using IniParser As FileIO.TextFieldParser = New FileIO.TextFieldParser("ini.csv")
            IniParser.TextFieldType = FileIO.FieldType.Delimited
            IniParser.SetDelimiters(",")
            While Not IniParser.EndOfData
                Try
                    Dim currentRow As String() = IniParser.ReadFields()
                    Dim currentField As String
                    For Each currentField In currentRow
                        txtConsumer.Text = currentRow(0)
                        txtConsumerKey.Text = currentRow(1)
                        txtAuthDatabase.Text = currentRow(2)
                        txtSPPKey.Text = currentRow(3)
                        txtV2Family.Text = currentRow(4)
                        txtV2DiscGrp.Text = currentRow(5)
                        txtV2Customer.Text = currentRow(6)
                        txtV2SalesRepKey.Text = currentRow(7)
                        txtV2CusShp2Key.Text = currentRow(8)
                        txtlV2MultiKey.Text = currentRow(9)
                        ' This updates the label on Form1 with field 2, so a row "a,b,Sales,..."
                        ' shows "Database: Sales".
                        Form1.lblDatabase.Text = "Database: " & currentRow(2)
                        Form1.lblDatabase.BackColor = Color.Black
                        Form1.lblDatabase.ForeColor = Color.White
                    Next
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message &
                        "is not valid and will be skipped.")
                End Try

            End While
        End Using

    End Sub
End Class
