' The licence piece that RowProLicense.vb names and no file of the first commit holds: the trigger
' codes that the product-key decoder hands back (no decoder is here: Eldator's key codec fails,
' so no key ever reaches them).

Partial Public Class RowProLicense

    ''' <summary>What a decoded product key tells ActivateLicense to do.</summary>
    Public Enum TriggerCode
        ACTIVATE_AND_SET_X_USERS = 1
        EVALUATE_AND_SET_X_USERS
        SET_TRAINING_PLAN_RUNS_TO_X
        SET_X_USERS
        DEACTIVATE_LICENSE
        RESET_LICENSE
    End Enum

End Class
