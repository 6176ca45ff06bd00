''' <summary>
''' Shows help topics. Choosing a title in the list loads the matching DDHlp record, wraps its
''' HlpPage text in a full HTML page, writes that page to a temporary file and has the browser
''' control display it. The rich text box serves only to save the page, the browser reads the file
''' back, and each selection overwrites the same file. Loading selects the Introduction topic, which
''' runs the same lookup, and resizing keeps the panels and the list fitted to the form.
''' </summary>
Public Class Help

    Public Sub New()
        InitializeComponent()
        Icon = DDImgLst.LoadIco("DD.ico")
        Box1.Image = DDImgLst.LoadImg("HelpTitle.jpg")
    End Sub

    Private Sub Help_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Panel1 leaves 291 pixels of width and 41 of height free, so an 800 by 600 form gives 509
        ' by 559, and the list is 61 shorter, 498.
        Panel1.Size = New Size(Me.Size.Width - 291, Me.Size.Height - 41)
        ' Panel2 keeps its width and takes the form's full height.
        Panel2.Size = New Size(Panel2.Size.Width, Me.Size.Height)
        List1.Size = New Size(List1.Size.Width, Panel1.Size.Height - 61)
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Try
            AccConn.Open()
            AccComm.Parameters.Clear()
            AccComm.CommandText = "SELECT * FROM DDHlp WHERE HlpTitle=?"
            ' Stored titles carry a Hlp prefix, so selecting Introduction looks for
            ' HlpIntroduction.
            AccComm.Parameters.AddWithValue("HlpTitle", "Hlp" + List1.SelectedItem)

            AccComm.Connection = AccConn
            Dim HlpDR As OleDb.OleDbDataReader = AccComm.ExecuteReader
            AccComm.Parameters.Clear()
            ' Only the first matching row is used, because every path through the loop body exits
            ' it.
            Do While HlpDR.Read

                Try
                    ' The page header shows the selected topic beside the banner image. The
                    ' record's HlpPage text goes unchanged into the body cell, so it may carry its
                    ' own markup. Image names are relative, so they load from the folder Temp.htm
                    ' is written to.
                    Text1.Text = "<!DOCTYPE html PUBLIC " & """" & "-//W3C//DTD XHTML 1.0 Transitional//EN" & """" & " " & """" & "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd" & """" & "><html xmlns=" & """" & "http://www.w3.org/1999/xhtml" & """" & "><head><meta http-equiv=" & """" & "Content-Type" & """" & " content=" & """" & "text/html; charset=iso-8859-1" & """" & " />" & _
                    "<title>Digital Diary Help</title><style type=" & """" & "text/css" & """" & ">" & _
            "<!--.style3 {font-size: 10px;font-family: Verdana, Arial, Helvetica, sans-serif;color: #0000FF;}body {margin-left: 0px;margin-top: 0px;margin-right: 0px;margin-bottom: 0px;}" & _
            ".style4 {font-size: 12px;font-family: Tahoma;}.style5 {color: #990000;font-weight: bold;}.style6 {font-size: 12px; font-family: Tahoma; font-weight: bold; }-->" & _
            "</style></head><body>" & _
"<table width=" & """" & "100%" & """" & " height=" & """" & "0" & """" & " border=" & """" & "0" & """" & " cellpadding=" & """" & "0" & """" & " cellspacing=" & """" & "0" & """" & "><tr>" & _
    "<td width=" & """" & "16%" & """" & " height=" & """" & "41" & """" & " valign=" & """" & "middle" & """" & " background=" & """" & "HelpBG.jpg" & """" & "><img src=" & """" & "DDHelp.jpg" & """" & " width=" & """" & "199" & """" & " height=" & """" & "41" & """" & " hspace=" & """" & "0" & """" & " vspace=" & """" & "0" & """" & " align=" & """" & "left" & """" & " /></td>" & _
    "<td width=" & """" & "83%" & """" & " valign=" & """" & "middle" & """" & " background=" & """" & "HelpBG.jpg" & """" & "><div align=" & """" & "left" & """" & "><span class=" & """" & "style3" & """" & ">" & List1.SelectedItem & "</span><br />" & "</div></td>" & _
    "<td width=" & """" & "1%" & """" & " valign=" & """" & "middle" & """" & " background=" & """" & "HelpBG.jpg" & """" & ">&nbsp;</td></tr>" & _
"<tr><td colspan=" & """" & "3" & """" & "><table width=" & """" & "100%" & """" & " height=" & """" & "100%" & """" & " border=" & """" & "0" & """" & " cellspacing=" & """" & "5" & """" & "><tr>" & _
"<td>" & HlpDR("HlpPage") & "</td></tr></table></td></tr></table></body></html>"
                    ' Saving as plain text writes the markup as it is rather than as rich text,
                    ' and the browser then loads the file just written.
                    Text1.SaveFile(DPath + "\Data\Help\Temp.htm", RichTextBoxStreamType.PlainText)
                    Web1.Navigate(DPath + "\Data\Help\Temp.htm")
                    Exit Do
                Catch ex As Exception
                    ' A failure to build or save the page is reported and ends the lookup.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Do

                End Try
            Loop
            AccConn.Close()
        Catch
            ' Any other error, such as a failed query, only closes the connection and shows no
            ' message.
            AccConn.Close()
        End Try
    End Sub

    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the selection raises SelectedIndexChanged, which loads the introduction page as
        ' the form opens.
        List1.SelectedItem = "Introduction"
    End Sub
End Class
