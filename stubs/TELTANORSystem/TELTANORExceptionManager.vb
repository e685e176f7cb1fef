' Stand-in for the maker's exception manager and form printer (not the real ones): exceptions are
' logged to a file under the data root, "mailed" through a pickup folder there (no mail server
' here), and a printed form is saved as a PNG image under the data root (no printer here).
Imports System.Net.Mail

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class TELTANORExceptionManager
        Public Shared Function GetExceptionDetail(ByVal ex As Exception) As String
            Dim detail As New Text.StringBuilder
            Do While ex IsNot Nothing
                detail.AppendLine("Type: " & ex.GetType.FullName)
                detail.AppendLine("Message: " & ex.Message)
                detail.AppendLine("Stack: " & ex.StackTrace)
                ex = ex.InnerException
                If ex IsNot Nothing Then detail.AppendLine("Inner exception:")
            Loop
            Return detail.ToString
        End Function

        Public Shared Sub LogException(ByVal ex As Exception, ByVal pShow As Boolean)
            File.AppendAllText(Path.Combine(TELTANORGlobal.TELTANORPathDataRoot, "TELTANORExceptions.log"),
                               String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}{2}{3}", Now, TELTANORGlobal.ApplicationFriendlyName, vbCrLf, GetExceptionDetail(ex)))
        End Sub

        Public Shared Sub EmailException(ByVal ex As Exception)
            Dim pickup As String = Path.Combine(TELTANORGlobal.TELTANORPathDataRoot, "MailPickup")
            Directory.CreateDirectory(pickup)
            Using message As New MailMessage(TELTANORClass.UserName & "@localhost", "support@localhost"),
                  client As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = pickup}
                message.Subject = TELTANORGlobal.ApplicationFriendlyName & " exception: " & ex.Message
                message.Body = GetExceptionDetail(ex)
                client.Send(message)
            End Using
        End Sub
    End Class

    Public NotInheritable Class TELTANORFormPrinter
        ''' <summary>The printer stand-in: the form's image on the screen is saved under the data root's Printouts folder.</summary>
        Public Shared Sub PrintForm(ByVal frm As Form, ByVal pFitToPage As Boolean, ByVal pLandscape As Boolean)
            Dim folder As String = Path.Combine(TELTANORGlobal.TELTANORPathDataRoot, "Printouts")
            Directory.CreateDirectory(folder)
            Using bmp As New Bitmap(frm.Width, frm.Height), g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(frm.Location, Point.Empty, frm.Size)
                bmp.Save(Path.Combine(folder, frm.Name & "_" & Format(Now, "yyyyMMdd_HHmmssfff") & ".png"), Imaging.ImageFormat.Png)
            End Using
        End Sub
    End Class

End Namespace
