' Stand-in for the game's script host: the base class of a script and its settings file.
Imports System.Windows.Forms

Namespace GTA
    Public MustInherit Class Script
        Public Event Tick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event Aborted As EventHandler

        ''' <summary>The .ini named after the script's assembly, lying beside it.</summary>
        Public ReadOnly Property Settings As ScriptSettings

        Protected Sub New()
            Settings = ScriptSettings.Load(IO.Path.ChangeExtension(Me.GetType().Assembly.Location, ".ini"))
        End Sub

        ''' <summary>The stand-in's world does not run on its own, so there is nothing to wait for.</summary>
        Public Shared Sub Wait(ms As Integer)
        End Sub

        Friend Sub RaiseTick()
            RaiseEvent Tick(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub RaiseAborted()
            RaiseEvent Aborted(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ScriptSettings
        Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Function Load(path As String) As ScriptSettings
            Dim settings As New ScriptSettings()
            If Not IO.File.Exists(path) Then Return settings
            Dim section As String = ""
            For Each raw As String In IO.File.ReadAllLines(path)
                Dim line As String = raw.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    section = line.Substring(1, line.Length - 2).Trim()
                ElseIf line.Contains("=") AndAlso Not line.StartsWith(";") Then
                    Dim at As Integer = line.IndexOf("="c)
                    settings.values(section & "]" & line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
                End If
            Next
            Return settings
        End Function

        ''' <summary>A missing key gives "".</summary>
        Public Function GetValue(section As String, name As String) As String
            Dim value As String = Nothing
            If values.TryGetValue(section & "]" & name, value) Then Return value
            Return ""
        End Function
    End Class
End Namespace
