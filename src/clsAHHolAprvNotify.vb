Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Holds one notification item. Only sMDINum is public; the other properties stay at their
''' defaults.
''' </summary>
Public Class clsAHHolAprvNotify
#Region " Public Properties "
    Public Property sMDINum() As String
#End Region
#Region " Private properties "
    Private Property sFileName() As String
    Private Property sChildname() As String
    Private Property nSheetNum() As Integer
    Private Property nSCellVal() As Integer
    Private Property nrow() As Integer
    Private Property sMailText() As String
    Private Property bRevoked() As Boolean
    Private Property sRevokedBy() As String
#End Region
#Region " Class Methods "
    Public Sub New()
        ' nothing to do at initialization
    End Sub
    ''' <summary>
    ''' The new item carries only this object's sMDINum. It adds itself to the caller's collection.
    ''' </summary>
    Public Sub EnterNewRowIntoCollPTNotifyItem(ByRef collPTNotify As Collection)
        ' make a new HA item and put it
        ' in the MDI's collection object
        Dim oItem As clsAHHolAprvNotify

        oItem = New clsAHHolAprvNotify

        oItem.sMDINum = sMDINum
        oItem.SetPTItemsInsCollAHHolAprvNotify(collPTNotify)
    End Sub
    Private Sub SetPTItemsInsCollAHHolAprvNotify(ByRef collAHHolAprvNotify As Collection)
        ' put the objects properties into
        ' next row in the collection object
        Dim itm As clsAHHolAprvNotify
        ' The object itself goes into the collection, not a copy of its values.
        itm = Me

        Try
            ' Any exception from Add is swallowed, so the caller gets no sign that the item was
            ' not added.
            collAHHolAprvNotify.Add(itm)
        Catch ex As Exception
        End Try

    End Sub
#End Region
End Class
