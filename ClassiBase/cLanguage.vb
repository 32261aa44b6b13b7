Imports System.IO

''' <summary>
''' A language file: "[Section]" lines, each followed by "Key=Text" lines. Lines starting with ";"
''' and blank lines are skipped.
''' </summary>
Public Class cLanguage
    Private mSezioni As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    Private mSezione As Dictionary(Of String, String)

    Public Sub New(ByVal FileName As String)
        Dim sez As Dictionary(Of String, String) = Nothing
        For Each riga As String In File.ReadAllLines(FileName)
            riga = riga.Trim
            If riga = "" OrElse riga.StartsWith(";") Then Continue For
            If riga.StartsWith("[") AndAlso riga.EndsWith("]") Then
                Dim nome As String = riga.Substring(1, riga.Length - 2).Trim
                If Not mSezioni.TryGetValue(nome, sez) Then
                    sez = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    mSezioni.Add(nome, sez)
                End If
            ElseIf sez IsNot Nothing AndAlso riga.Contains("=") Then
                Dim pos As Integer = riga.IndexOf("="c)
                sez(riga.Substring(0, pos).Trim) = riga.Substring(pos + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes the section current. False, and no current section, when the file lacks it.
    ''' </summary>
    Public Function SetSection(ByVal Section As String) As Boolean
        mSezione = Nothing
        Return mSezioni.TryGetValue(Section, mSezione)
    End Function

    ''' <summary>
    ''' The text of Key in the current section, or Predefinito when it is not there.
    ''' </summary>
    Public Function CercaVoce(ByVal Key As String, ByVal Predefinito As String) As String
        Dim testo As String = Nothing
        If mSezione IsNot Nothing AndAlso mSezione.TryGetValue(Key, testo) Then Return testo
        Return Predefinito
    End Function
End Class
