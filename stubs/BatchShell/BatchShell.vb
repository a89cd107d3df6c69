' Stand-in for the Windows command interpreter that runs a .BAT: Interaction.Shell of MINIRUN.BAT is
' seen to fail under Mono. This module in the global namespace is found before the imported
' Microsoft.VisualBasic.Interaction.Shell, so MININEC GOLD's Shell calls reach it unchanged. A .BAT or
' .CMD runs line by line (CLS and blank lines skipped, a quote left open closed at the line's end),
' each line through Interaction.Shell with Wait; every other command goes to Interaction.Shell as it is.
Imports Microsoft.VisualBasic

Public Module BatchShell
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus,
                          Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim batch As String = PathName.Trim().Trim(""""c)
        Dim kind As String = IO.Path.GetExtension(batch).ToUpperInvariant()
        If kind <> ".BAT" AndAlso kind <> ".CMD" Then Return Interaction.Shell(PathName, Style, Wait, Timeout)
        Dim id As Integer
        For Each line As String In IO.File.ReadAllLines(batch)
            line = line.Trim()
            If line = "" OrElse line.ToUpperInvariant() = "CLS" Then Continue For
            If line.Split(""""c).Length Mod 2 = 0 Then line &= """"
            id = Interaction.Shell(line, Style, True, Timeout)
        Next
        Return id
    End Function
End Module
