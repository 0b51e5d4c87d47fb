Namespace Global.Selnero.Shared.Enums

    ''' <summary>
    ''' Answers of CytaFen.Activation.isAuthorized, with the codes that
    ''' NetsimUpdater.nsCommandSetUpdater.IsAuthorizedReturnCodesEnum spells out.
    ''' </summary>
    Public Enum UserAuthorizationResults
        Authorized = 1
        InvalidUsernameOrPassword = 2
        UsernameNotFound = 3
        InactiveActivationKey = 4
        ActivationKeyNotFound = 5
        UnspecifiedError = 6
    End Enum

End Namespace
