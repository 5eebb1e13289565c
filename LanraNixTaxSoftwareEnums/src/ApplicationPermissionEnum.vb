''' <summary>
''' Editions a permission can name: NotSet is -1, NONE is 0, and AcaBasic, LaserLinkBasic and
''' TfpBasic are 1 to 3; every later member is another name for one of those three, so any spelling
''' compares equal to its base edition.
''' </summary>
Public Enum ApplicationPermissionEnum
    NotSet = -1
    NONE
    AcaBasic
    LaserLinkBasic
    TfpBasic
    ''' <summary>
    ''' The other names the code gives an edition share that edition's value.
    ''' </summary>
    Aca = AcaBasic
    AcaMode = AcaBasic
    IsACA = AcaBasic
    ACASoftware = AcaBasic
    General = AcaBasic
    CaliforniaFormsW2 = AcaBasic
    CraftSql = AcaBasic
    CorporateReport = AcaBasic
    Employer = AcaBasic
    ZERO_WASOF = AcaBasic
    Laserlink = LaserLinkBasic
    Lsl = LaserLinkBasic
    LaserForm = LaserLinkBasic
    EFileProd = LaserLinkBasic
    Efile = LaserLinkBasic
    IsLawLiabilityXL = LaserLinkBasic
    Classic = LaserLinkBasic
    Pro = LaserLinkBasic
    StateTaxes = LaserLinkBasic
    Tfp = TfpBasic
    TfpMode = TfpBasic
    TaxFormPrinting = TfpBasic
    ZeroForm = TfpBasic
    Express = TfpBasic
End Enum
