Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Domain
    Public Class HouseKeepingBLL

        ''' <summary>
        ''' Each call opens a new connection from the "CAS" connection string, and the caller owns
        ''' it: both callers below dispose it with Using, which also closes it.
        ''' </summary>
        Private Function OpenConnection() As MySqlConnection
            Dim _con As New MySqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            _con.Open()
            Return _con
        End Function

        ' _filtr is an SQL condition on FLOORMSTR, or "" for every floor.
        Public Function GetFloor(ByVal _filtr As String) As DataTable
            Dim sSql As String = "SELECT FLOOR_CODE, FLOOR_DESC FROM FLOORMSTR"
            ' Trim means a filter of only spaces also lists every floor, while Nothing throws here
            ' before any connection is opened.
            If _filtr.Trim.Length > 0 Then
                sSql = sSql & " WHERE " & _filtr
            End If
            Dim _dt As New DataTable
            Using _con As MySqlConnection = OpenConnection()
                ' ORDER BY goes after any WHERE, so rows come back sorted by code whether or not a
                ' filter was given.
                Using _da As New MySqlDataAdapter(sSql & " ORDER BY FLOOR_CODE", _con)
                    _da.Fill(_dt)
                End Using
            End Using
            Return _dt
        End Function

        ' sMode "N" adds a floor named sFloorName; "E" renames the floor sFlorCode.
        Public Function saveEditFloor(ByVal _dto As Cylaza.Sysatro.CAS.Core.FlorrMasterDto, ByVal sMode As String) As Boolean
            Dim sSql As String
            Select Case sMode
                Case "N"
                    sSql = "INSERT INTO FLOORMSTR (FLOOR_DESC) VALUES (@FLOOR_DESC)"
                Case "E"
                    sSql = "UPDATE FLOORMSTR SET FLOOR_DESC = @FLOOR_DESC WHERE FLOOR_CODE = @FLOOR_CODE"
                ' Any other mode returns False without opening a connection.
                Case Else
                    Return False
            End Select
            Using _con As MySqlConnection = OpenConnection()
                Using _cmd As New MySqlCommand(sSql, _con)
                    _cmd.Parameters.AddWithValue("@FLOOR_DESC", _dto.sFloorName)
                    ' Both parameters are added in either mode, but the INSERT text never uses
                    ' @FLOOR_CODE, so for "N" sFlorCode has no effect on the new row.
                    _cmd.Parameters.AddWithValue("@FLOOR_CODE", _dto.sFlorCode)
                    ' True only when at least one row was affected, so an "E" whose code matches
                    ' no row returns False.
                    Return _cmd.ExecuteNonQuery() > 0
                End Using
            End Using
        End Function
    End Class
End Namespace
