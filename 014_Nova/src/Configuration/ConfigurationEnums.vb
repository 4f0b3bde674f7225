' Configuration levels are bit flags, so Application Or UserLocal gives 9; the file also lists
' config sections and all-user folder locations.
Namespace Configuration

  <Flags()> _
  Public Enum ConfigurationLevelID
    Application = 1
    AllUser = 2
    UserRoaming = 4
    UserLocal = 8
    AppAllUser = 16
  End Enum

  Public Enum SectionID
    appSettings = 1
    connectionStrings = 2
  End Enum

  Public Enum AppAllUserLocation
    ConfigDirectory
    RootDirectory
  End Enum

End Namespace
