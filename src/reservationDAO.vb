' Declares table reservation access. It covers availability checks by date and table; adding
' reservations with their contact and time records; and listing, searching, updating, seating and
' deleting bookings. Several members accept a caller-built SQL string alongside, or instead of,
' typed arguments, so the caller composes part of the query. Dates travel as separate year, month
' and day integers rather than Date values.
Imports jalraTix.DTO

Public Interface reservationDAO

    ''' <summary>
    ''' Checks whether a table is available, will return 1 if available
    ''' </summary>
    ''' <param name="theYear"></param>
    ''' <param name="theMonth"></param>
    ''' <param name="theDay"></param>
    ''' <param name="tableID"></param>
    ''' <returns></returns>
    ''' <remarks>If the dates and time overlap, will return 0</remarks>
    Function isAvailable(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer, ByVal tableID As Integer, ByVal theSQL As String) As Integer

    ''' <summary>
    ''' The reservation, its contact and its time are added through three separate calls.
    ''' </summary>
    Function addReservation(ByVal theDTO As Reservations.reservationDTO) As Integer

    Function addReservationContact(ByVal theDTO As Reservations.reservationContactDTO) As Integer

    ''' <summary>
    ''' The time record is added from a SQL string rather than a DTO.
    ''' </summary>
    Function addReservationTime(ByVal theSQL As String) As Integer

    ''' <summary>
    ''' Returns a String, unlike isAvailable, which returns an Integer.
    ''' </summary>
    Function isAvailableNow(ByVal tableID As Integer, ByVal theSQL As String) As String

    Function getBookedTablesSoon(ByVal theSQL As String) As List(Of Integer)

    Function getReservations(ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As List(Of Reservations.reservationPanelDTO)

    Function updateReservation(ByVal bookingID As Integer, ByVal tableID As Integer, ByVal doDelete As Integer) As Integer

    Function tickAsSeated(ByVal bookingID As Integer) As Integer

    Function getReservationForUpdate(ByVal bookingID As Integer) As Reservations.reservationViewDTO

    ''' <summary>
    ''' Editing is split across two calls: name, contact, covers and email go in this one, and notes
    ''' go in updateReservationForUpdate2.
    ''' </summary>
    Function updateReservationForUpdate1(ByVal bookingID As Integer, ByVal t_name As String, ByVal t_contact As String, ByVal t_covers As Integer, ByVal t_email As String) As Integer

    Function updateReservationForUpdate2(ByVal bookingID As Integer, ByVal t_notes As String) As Integer

    ''' <summary>
    ''' Takes the date parts along with the ID, whereas deleteReservationTime takes the ID alone.
    ''' </summary>
    Function updateReservationBeforeDelete(ByVal ID As Integer, ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer) As Integer

    Function deleteReservationTime(ByVal ID As Integer) As Integer

    ''' <summary>
    ''' The duration comes back as a Double.
    ''' </summary>
    Function getReservationDuration(ByVal ID As Integer) As Double

    Function searchReservations(ByVal t_search As String) As List(Of Reservations.searchReservationDTO)

    ''' <summary>
    ''' Takes the same date and table inputs as isAvailable, but with an ID in place of the SQL
    ''' string and the table moved to the end.
    ''' </summary>
    Function isAvailablePeekBoo(ByVal ID As Integer, ByVal theYear As Integer, ByVal theMonth As Integer, ByVal theDay As Integer, ByVal theTable As Integer) As Integer

End Interface
