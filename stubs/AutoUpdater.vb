'Stand-in for the AutoUpdater.NET library (AutoUpdaterDotNET.AutoUpdater.Start), which no registry here serves.
'In the background it reads the update XML at the address (<item><version>…</version><url>…</url></item>),
'compares its version with the running program's and, when it is newer, offers to open its download address.
'Any failure stays silent.
Namespace Global.AutoUpdaterDotNET

    Friend NotInheritable Class AutoUpdater

        Public Shared Sub Start(ByVal appCast As String)
            Dim checker As New Threading.Thread(Sub() Check(appCast))
            checker.IsBackground = True
            checker.Start()
        End Sub

        Private Shared Sub Check(ByVal appCast As String)
            Try
                Dim item As XElement = XDocument.Load(appCast).Root
                Dim latest As New Version(item.Element("version").Value)
                If latest > Reflection.Assembly.GetEntryAssembly.GetName.Version Then
                    If MessageBox.Show("Version " & latest.ToString & " is available. Download it now?", "Update",
                                       MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Process.Start(item.Element("url").Value)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Namespace
