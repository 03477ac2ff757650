Namespace My.Resources

    Friend Module Main
        Friend ReadOnly Property CopyToClipboard As String = "Copy the licence key to the clipboard"
        Friend ReadOnly Property SubscriptionExpiry As String = "Subscription expiry: "
        Friend ReadOnly Property PrintFriendlyDate As String = "/"
        Friend ReadOnly Property ExpiryDateInFormat As String = "M/d/yyyy h:mm:ss tt"
        Friend ReadOnly Property ExpiryDateOutFormat As String = "dd-MMM-yyyy HH:mm"
        Friend ReadOnly Property ExpiryDateMember As String = "ToString"
        Friend ReadOnly Property Space As String = " "
        Friend ReadOnly Property ExpiresOn As String = " - expires on "
    End Module

End Namespace
