Option Compare Text
Public Enum SyncStatus
    SyncStopped = 0
    SyncDeferred = 1
    SyncReady = 2
    SyncRunning = 4
    SyncCancelling = 8
    SyncStopping = 16
    ''' <summary>
    ''' Shares the value 16 with SyncStopping, so a SyncStopping status also compares equal to
    ''' SyncSucceeded.
    ''' </summary>
    SyncSucceeded = SyncStopping
    SyncNothingToDo = 32
    SyncFailed = 64
    SyncCancelled = 128
End Enum

''' <summary>
''' Each option is its own power of two so options combine with Or, e.g. 1 Or 1024 = 1025; test one
''' with And, as SyncDefault is zero.
''' </summary>
Public Enum SyncOptions
    SyncDefault = 0     'Copy files between two directory trees if the source file is newer.
    SyncCopySubDirectories = 1  'Include all subdirectories during the comparison.
    SyncCopyEmptySubDirectories = 2
    SyncOverWriteReadOnly = 4  'Overwrite read-only files.
    SyncPreserveNewerFiles = 8
    SyncCopyOnlyExistingFiles = 16
    SyncSynchronize = 32  'Synchronize files between two directory trees. Files in both trees will be copied if the source file is newer 
    SyncDontPromptBeforeCreatingFiles = 64
    SyncDontPromptBeforeDeletingFiles = 128
    SyncPromptBeforeClosingWindow = 256
    'Don't stop if any errors occur during the operation.
    SyncDontStopOnErrors = 512
    SyncLog = 1024
End Enum
