Namespace Manager

    ''' <summary>
    ''' Sync state of a record between shop and head office, stored as text in SyncCS (see
    ''' SyncManager.GetValoreTipoSync / GetTipoSyncValore).
    ''' </summary>
    Public Enum TipoSync
        _SPE
        _NEW
        _CAN
        _ELI
        _NEWELI
        _SERELI
        _SERVER
        _RIC
    End Enum

End Namespace
