' Main reads the product name and version from the assembly and makes sure the database exists. It
' then shows the logon dialog and, only if that set a user, asks for a location when none is
' stored before running the main form.
Imports System.Reflection
Imports System.Windows.Forms
Module mdlStartup

    Public Sub Main()
        Try
            Dim ASM As Assembly = Assembly.GetExecutingAssembly
            ' FullName is comma-separated: part 0 is the name, and part 1 is " Version=…". That
            ' part keeps its leading space, and the Replace below turns "=" into a space.
            Dim ASMInfo As String() = ASM.FullName.Split(","c)
            gAssemblyProduct = ASMInfo(0)
            gAssemblyVersion = ASMInfo(1)
            gAssemblyVersion = gAssemblyVersion.Replace("=", " ")

            CreateDatabase()

            Dim _frmLogon As New frmLogon
            _frmLogon.ShowDialog()

            ' Comparing with Nothing here means comparing with Guid.Empty, which is what gUserGUID
            ' holds if logon never set it.
            If gUserGUID <> Nothing Then
                If gCurrentLocationGUID = Guid.Empty Then
                    Dim _frmLocationSetting As New frmLocationSetting
                    _frmLocationSetting.ShowDialog()
                End If

                Application.Run(New frmMain)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errors", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

End Module
