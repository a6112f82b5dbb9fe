' Stand-in for ADO's own error numbers (adErrItemNotFound, adErrNoCurrentRecord …): raised as ADO raises them, so Err.Number gives the ADO number.
Imports System.Runtime.InteropServices

Namespace ADODB

    Friend Module AdoError

        Friend Function Raise(Number As Integer) As Exception
            Dim Text As String
            Select Case Number
                Case 3001 : Text = "Arguments are of the wrong type, are out of acceptable range, or are in conflict with one another."
                Case 3021 : Text = "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record."
                Case 3265 : Text = "Item cannot be found in the collection corresponding to the requested name or ordinal."
                Case 3704 : Text = "Operation is not allowed when the object is closed."
                Case 3705 : Text = "Operation is not allowed when the object is open."
                Case 3709 : Text = "The connection cannot be used to perform this operation. It is either closed or invalid in this context."
                Case Else : Text = "Operation is not allowed in this context."
            End Select
            ' A COM error of FACILITY_CONTROL (&H800A0000) shows in Err.Number as its low word.
            Return New COMException(Text, &H800A0000 Or Number)
        End Function

        Friend Function NoTransaction() As Exception
            Return New COMException("No transaction is active.", &H8004D00E)
        End Function

    End Module

End Namespace
