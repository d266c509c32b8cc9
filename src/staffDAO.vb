Imports jalraTix.DTO

Public Interface staffDAO

    ''' <summary>
    ''' Attempts to log in a staff member
    ''' </summary>
    ''' <param name="t_pass"></param>
    ''' <returns></returns>
    ''' <remarks>If staffID = 0 then the password is incorrect</remarks>
    Function staffLogin(ByVal t_pass As Integer) As DTO.Cache.staffDTO

    Function checkClock(ByVal staffID As Integer) As Integer

    ''' <summary>
    ''' checkClock takes a staffID, but ClockIn and ClockOut take none, so they cannot be aimed at a
    ''' staff member by argument.
    ''' </summary>
    Function ClockIn() As Integer
    Function ClockOut() As Integer

    ''' <summary>
    ''' Looks up a name given as a String and returns an Integer.
    ''' </summary>
    Function getStaffID(ByVal theName As String) As Integer

    Function getStaffDefaultPage(ByVal staffID As Integer) As List(Of Integer)

End Interface
