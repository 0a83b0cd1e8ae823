' Checks a published version string against the running build, records that build in a MySQL
' table, then loads a page address from another table into the embedded browser. Separately, it
' reads a chosen text file, joins its lines into one string with a comma or a space after each
' line, and can copy that string and paste it into the window that has focus. The database methods
' share conS, dsS and sqlS. Each of them opens and closes conS itself and clears dsS before
' filling it. Failures in the startup steps are caught and do not stop the form.
Option Explicit On
Option Strict On

Imports MySql.Data.MySqlClient
Public Class frmMain
    Dim conS As New MySqlConnection
    Dim strConn As String
    Dim dsS As New DataSet
    Dim daS As New MySqlDataAdapter
    Dim sqlS As String
    ''' <summary>
    ''' Ofd is kept for the whole form, so its FileName carries over from one choice to the next.
    ''' </summary>
    Dim Ofd As New OpenFileDialog


    ''' <summary>
    ''' ChiburSql must run before ShelachToSql and Mumlatz, because it is what replaces conS with a
    ''' connection that has a connection string. BdokNeedUpdate runs before ShelachToSql because
    ''' lblCurrentVersion.Text is stored as Girsa.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        BdokNeedUpdate()
        ChiburSql()
        ShelachToSql()
        Mumlatz()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Mumlatz()
        Dim Atar As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            conS.Open()
            sqlS = "SELECT * FROM tblMumlatzEng"
            dsS.Clear()

            ' This local adapter shadows the field daS, so the field keeps the adapter that
            ' ShelachToSql created.
            Using daS As New MySqlDataAdapter(sqlS, conS)
                daS.Fill(dsS, "Atar")
                ' Item(1) is the second column of the first row. An empty table throws here, which
                ' sends control to the fallback below.
                Atar = CType(dsS.Tables("Atar").Rows(0).Item(1), String)

            End Using

        Catch ex As Exception
            ' Any failure in opening, filling or reading ends up at this fixed address.
            Atar = "http://www.samplesoft.example/en/"
        End Try
        conS.Close()
        wbrInternet.Navigate(Atar)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ShelachToSql()

        Me.Cursor = Cursors.WaitCursor
        Try
            conS.Open()
            dsS.Clear()
            sqlS = "SELECT * FROM tblCommaTagsEng"
            daS = New MySqlDataAdapter(sqlS, conS)
            daS.Fill(dsS, "HosefEntry")
            ' The builder makes the INSERT from the SELECT's schema. Rows loaded by Fill are
            ' unchanged, so Update sends only the new row.
            Dim hosefS = New MySqlCommandBuilder(daS)
            Dim rowS As DataRow
            rowS = dsS.Tables("HosefEntry").NewRow
            rowS.Item("Mdate") = Today.Date
            ' Mdate holds the date alone and Mtime holds a 24-hour string, such as 14:05.
            rowS.Item("Mtime") = Format(Now, "HH:mm")
            rowS.Item("Girsa") = lblCurrentVersion.Text
            dsS.Tables("HosefEntry").Rows.Add(rowS)
            daS.Update(dsS, "HosefEntry")

        Catch ex As Exception
        End Try
        conS.Close()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ChiburSql()

        Try
            ' If this fails, conS stays the connection that has no connection string.
            strConn = My.Settings.SqlConnectionString
            conS = New MySqlConnection(strConn)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BdokNeedUpdate()
        ' Each failing step is skipped. If GetResponse fails, PageHtml ends up Nothing, the button
        ' text becomes empty, and it is then set to the current version, which disables the
        ' button.
        On Error Resume Next
        Dim MyWebRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(My.Settings.UpdateAddress), System.Net.HttpWebRequest)
        Dim MyWebResponse As System.Net.HttpWebResponse = CType(MyWebRequest.GetResponse(), System.Net.HttpWebResponse)
        Dim MyWebStream As System.IO.StreamReader = New System.IO.StreamReader(MyWebResponse.GetResponseStream())
        Dim PageHtml As String = MyWebStream.ReadToEnd()
        MyWebStream.Close()
        MyWebResponse.Close()
        ' This runs even when the request fails, so ShelachToSql always has a version to store.
        lblCurrentVersion.Text = Application.ProductVersion
        btnShidrug.Text = PageHtml?.Trim()
        If btnShidrug.Text = "" Then btnShidrug.Text = lblCurrentVersion.Text
        ' This is an exact string match once the published text is trimmed, so a trailing line
        ' break does not count as a different version.
        If btnShidrug.Text = lblCurrentVersion.Text Then
            btnShidrug.Enabled = False
        Else
            btnShidrug.Enabled = True
            ' Any difference, older or newer, enables the button.
            btnShidrug.Text = "For New Version - Click Here"
        End If
    End Sub
    Private Sub btnTextChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextChoose.Click
        txtShow.Text = ""
        txtShow.Visible = False
        btnCopy.Visible = False
        Ofd.Title = "Choose Text File..."
        Ofd.Filter = "Text(*.txt)|*.txt"
        Ofd.ShowDialog()
        ' The dialog result is not checked, so cancelling still copies whatever FileName already
        ' holds.
        txtTextPath.Text = Ofd.FileName

    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim strPath As String = txtTextPath.Text
        Dim ReadFromFile As System.IO.StreamReader
        Me.Cursor = Cursors.WaitCursor
        txtShow.Text = ""
        If System.IO.File.Exists(strPath) Then
            ReadFromFile = New System.IO.StreamReader(strPath)
            While ReadFromFile.Peek <> -1
                ' Every line gets a trailing comma, the last one included: lines a and b give
                ' "a,b,".
                txtShow.Text = txtShow.Text & ReadFromFile.ReadLine & ","
            End While
            ReadFromFile.Close()
        Else
            'File does not exist
            MsgBox("File does not exist", vbCritical, "Error")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        ' The results are shown only when the file was read.
        txtShow.Visible = True
        btnCopy.Visible = True
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If String.IsNullOrEmpty(txtShow.Text) Then
            MsgBox("Results Box Is Empty", vbCritical, "Error")
        Else
            txtShow.SelectAll()
            Clipboard.Clear()
            Clipboard.SetText(txtShow.SelectedText)
            ' The returned text is discarded. The two-second pause blocks the form before Ctrl+V
            ' goes to whichever window has focus.
            Clipboard.GetText()
            System.Threading.Thread.Sleep(2000)
            SendKeys.Send("^v")
        End If

    End Sub

    Private Sub lblCalranix_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCalranix.LinkClicked
        ' Opens a fixed page with the default handler. btnShidrug opens the same address.
        Process.Start("http://www.samplesoft.example/en/index.php/2015/07/15/commatags/")
    End Sub

    Private Sub btnShowSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowSpace.Click
        Dim strPath As String = txtTextPath.Text
        Dim ReadFromFile As System.IO.StreamReader
        Me.Cursor = Cursors.WaitCursor
        txtShow.Text = ""
        If System.IO.File.Exists(strPath) Then
            ReadFromFile = New System.IO.StreamReader(strPath)
            While ReadFromFile.Peek <> -1
                ' Each line is followed by a space, so lines a and b give "a b ".
                txtShow.Text = txtShow.Text & ReadFromFile.ReadLine & " "
            End While
            ReadFromFile.Close()
        Else
            'File does not exist
            MsgBox("File does not exist", vbCritical, "Error")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        txtShow.Visible = True
        btnCopy.Visible = True

    End Sub

    Private Sub btnShidrug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShidrug.Click
        Process.Start("http://www.samplesoft.example/en/index.php/2015/07/15/commatags/")

    End Sub
End Class
