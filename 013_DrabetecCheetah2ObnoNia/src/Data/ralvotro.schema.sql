-- Fan database: schema. Made into Data/ralvotro.dat by DatabaseFile when the file is missing.

CREATE TABLE tFanHeader (
    "COMPILE" BIT,
    "fFanModelId" NVARCHAR(255) NOT NULL,
    "fFanTestId" NVARCHAR(255),
    "fPoles" SMALLINT,
    "fHz" SMALLINT,
    "fFanGroup" NVARCHAR(255),
    "fFanDesign" NVARCHAR(255),
    "fFanSize" SMALLINT,
    "fImpellerWidth" SMALLINT,
    "fFanSpeed" SMALLINT,
    "fKfactor" REAL,
    "fPloss" REAL,
    "fFanDimensionId" NVARCHAR(255),
    "fFanModelCode" NVARCHAR(255),
    "fSelectionType" NVARCHAR(255),
    PRIMARY KEY ("fFanModelId")
);

CREATE TABLE tBeltLengths (
    "COMPILE" BIT,
    "fBeltProfile" NVARCHAR(255) NOT NULL,
    "fBeltLength" SMALLINT NOT NULL,
    "fBeltFactor" DOUBLE,
    PRIMARY KEY ("fBeltProfile", "fBeltLength")
);

CREATE TABLE tBushes (
    "COMPILE" BIT,
    "fBushBore" SMALLINT NOT NULL,
    "fBushCode" SMALLINT NOT NULL,
    "fCanUse" BIT,
    PRIMARY KEY ("fBushBore", "fBushCode")
);

CREATE TABLE tDrawing (
    "COMPILE" BIT,
    "fArrangement" NVARCHAR(255) NOT NULL,
    "fStyle" NVARCHAR(255) NOT NULL,
    "fMaxSize" SMALLINT NOT NULL,
    "fHanding" NVARCHAR(255) NOT NULL,
    "fPosition" NVARCHAR(255) NOT NULL,
    "fDrawing" NVARCHAR(255),
    "fFanGroupId" NVARCHAR(255) NOT NULL,
    PRIMARY KEY ("fFanGroupId", "fArrangement", "fStyle", "fMaxSize", "fHanding", "fPosition")
);

CREATE TABLE tFanTests (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fMaxStyle" NVARCHAR(255),
    "fImpellerDesign" NVARCHAR(255),
    "fImpellerDiameter" SMALLINT,
    "fImpellerWidth" SMALLINT,
    "fFanWidth" NVARCHAR(255),
    "fHubText" NVARCHAR(255),
    "fBlades" SMALLINT,
    "fBladeText" NVARCHAR(255),
    "fTestSpeed" SMALLINT,
    "fFanJ" DOUBLE,
    "fFreeVP" DOUBLE,
    "fAMCA" NVARCHAR(255),
    "fOutletArea" DOUBLE,
    "fInletDiameter" DOUBLE,
    PRIMARY KEY ("fFanTestId")
);

CREATE TABLE tIsolatorCG (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fStyle" NVARCHAR(255) NOT NULL,
    "fcw90-x" DOUBLE,
    "fcw90-y" DOUBLE,
    "fccw90-x" DOUBLE,
    "fccw90-y" DOUBLE,
    "fcw270-x" DOUBLE,
    "fcw270-y" DOUBLE,
    "fccw270-x" DOUBLE,
    "fccw270-y" DOUBLE,
    "fcw360-x" DOUBLE,
    "fcw360-y" DOUBLE,
    "fccw360-x" DOUBLE,
    "fccw360-y" DOUBLE,
    PRIMARY KEY ("fFanTestId", "fStyle")
);

CREATE TABLE tLimits (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fFanStyle" NVARCHAR(255) NOT NULL,
    "fMaxSpeed" SMALLINT,
    "fMaxPower" DOUBLE,
    "fMaxClass" DOUBLE,
    "fFanWeight" DOUBLE,
    PRIMARY KEY ("fFanTestId", "fFanStyle")
);

CREATE TABLE tPulleys (
    "COMPILE" BIT,
    "fProfile" NVARCHAR(255) NOT NULL,
    "fPCD" SMALLINT NOT NULL,
    "fGrooves" SMALLINT NOT NULL,
    "fBush" SMALLINT,
    "fWidth" SMALLINT,
    "fWeight" DOUBLE,
    "fjPulley" DOUBLE,
    PRIMARY KEY ("fProfile", "fPCD", "fGrooves")
);

CREATE TABLE tSounds (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fVolume" DOUBLE NOT NULL,
    "fStaticPressure" DOUBLE,
    "fPitchAngle" SMALLINT NOT NULL,
    "fBlades" SMALLINT,
    "fSize" SMALLINT,
    "fSoundSpeed" SMALLINT,
    "f63" DOUBLE,
    "f125" DOUBLE,
    "f250" DOUBLE,
    "f500" DOUBLE,
    "f1k" DOUBLE,
    "f2k" DOUBLE,
    "f4k" DOUBLE,
    "f8k" DOUBLE,
    PRIMARY KEY ("fFanTestId", "fVolume", "fPitchAngle")
);

CREATE TABLE tDimensions (
    "COMPILE" BIT,
    "fStyle" NVARCHAR(255) NOT NULL,
    "fSize" SMALLINT NOT NULL,
    "fFrame" SMALLINT NOT NULL,
    "fPosition" NVARCHAR(255) NOT NULL,
    "fDischarge" SMALLINT NOT NULL,
    "fBearing" NVARCHAR(255) NOT NULL,
    "fKey" NVARCHAR(255) NOT NULL,
    "fValue" NVARCHAR(255),
    "fFanDimensionId" NVARCHAR(255) NOT NULL,
    "fArrangement" NVARCHAR(255) NOT NULL,
    PRIMARY KEY ("fStyle", "fSize", "fFrame", "fPosition", "fDischarge", "fBearing", "fKey", "fFanDimensionId", "fArrangement")
);

CREATE TABLE tPoints (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fPitchAngle" SMALLINT NOT NULL,
    "fVolume" DOUBLE NOT NULL,
    "fStaticPressure" DOUBLE,
    "fAbsorbedPower" DOUBLE,
    PRIMARY KEY ("fFanTestId", "fPitchAngle", "fVolume")
);

CREATE TABLE tMotors (
    "fMotorID" INTEGER NOT NULL,
    "fBrand" NVARCHAR(255),
    "fEnclosure" NVARCHAR(255),
    "fDescription" NVARCHAR(255),
    "fPoles" SMALLINT,
    "fSpeed" SMALLINT,
    "fFrame" SMALLINT,
    "fVolts" SMALLINT,
    "fHz" SMALLINT,
    "fPhase" SMALLINT,
    "fRating" REAL,
    "fFLC" REAL,
    "fSTC" REAL,
    "fSTMotor" REAL,
    "fjMotor" REAL,
    "fShaft" SMALLINT,
    "fWeight" SMALLINT,
    "fKey" NVARCHAR(255),
    "fEm" SMALLINT,
    "fCm" SMALLINT,
    "fBm" SMALLINT,
    "fHm" SMALLINT,
    "fLm" SMALLINT,
    "fPrice" DECIMAL(18,4),
    "COMPILE" BIT,
    "fEfficiency_100" DOUBLE,
    "fEfficiency_75" DOUBLE,
    "fEfficiency_50" DOUBLE,
    "fEfficiency_25" DOUBLE,
    PRIMARY KEY ("fMotorID")
);

CREATE TABLE tClasses (
    "COMPILE" BIT,
    "fMinSize" INTEGER,
    "fMaxSize" INTEGER,
    "fFanStyle" NVARCHAR(255),
    "fFanClass" NVARCHAR(255),
    "nConstruction" NVARCHAR(255),
    "fStandard" BIT,
    "fFanGroupId" NVARCHAR(255),
    "fDrive" NVARCHAR(255),
    "fOrder" INTEGER
);

CREATE TABLE LimitFilters (
    "fFanStyle" NVARCHAR(255),
    "fFanClass" NVARCHAR(255),
    "fFanWeight" DOUBLE,
    "fMaxSpeed" SMALLINT,
    "fMaxPower" DOUBLE,
    "fMinTemperature" SMALLINT,
    "fMaxTemperature" SMALLINT,
    "fMinSpeed" INTEGER,
    "fFanTestId" NVARCHAR(255),
    PRIMARY KEY ("fFanTestId", "fFanStyle", "fFanClass")
);

CREATE TABLE tFanGroups (
    "fFanGroupId" NVARCHAR(255) NOT NULL,
    "fFanGroupCategory" INTEGER,
    "COMPILE" BIT,
    "fOrder" INTEGER,
    "fSelectionScreen" NVARCHAR(255),
    "fFanType" NVARCHAR(255),
    "fDescription" NVARCHAR(255),
    "fLanguage" NVARCHAR(255),
    "fSingleScroll" BIT,
    "fSingleFrame" BIT,
    "fTwinScroll" BIT,
    "fTwinFrame" BIT,
    "fSingleSupport" BIT,
    "fSmokeSpill" BIT,
    "fPlenumLayout" BIT,
    "fProgramMode" INTEGER,
    "fLongCasing" BIT,
    "fMediumCasing" BIT,
    "fShortCasing" BIT,
    "fPlateCasing" BIT,
    "fTypeA" BIT,
    "fTypeB" BIT,
    "fTypeC" BIT,
    "fTypeD" BIT,
    "fLicenceLevel" INTEGER,
    PRIMARY KEY ("fFanGroupId")
);

CREATE TABLE tLexicon (
    "fWord" NVARCHAR(255),
    "fDesktopLabel" NVARCHAR(255)
);

CREATE TABLE tLexiconLabels (
    "fKey" INTEGER NOT NULL,
    "fWordKey" INTEGER,
    "fDesktopLabel" NVARCHAR(255),
    PRIMARY KEY ("fKey")
);

CREATE TABLE tBeltRatings (
    "COMPILE" BIT,
    "fBeltProfile" NVARCHAR(255) NOT NULL,
    "fSpeed" SMALLINT NOT NULL,
    "fCode" INTEGER NOT NULL,
    "fBeltRating" REAL,
    PRIMARY KEY ("fBeltProfile", "fSpeed", "fCode")
);

CREATE TABLE tDriveAdditionalBeltPowers (
    "COMPILE" BIT,
    "fStyle" NVARCHAR(255) NOT NULL,
    "fSpeed" INTEGER NOT NULL,
    "r1-01" INTEGER,
    "r1-05" INTEGER,
    "r1-11" INTEGER,
    "r1-18" INTEGER,
    "r1-26" INTEGER,
    "r1-38" INTEGER,
    "r1-57" INTEGER,
    "r1-94" INTEGER,
    "r3-38" INTEGER,
    "fPlus" INTEGER,
    PRIMARY KEY ("fStyle", "fSpeed")
);

CREATE TABLE tIsolatorModels (
    "COMPILE" BIT,
    "fDeflection" SMALLINT NOT NULL,
    "fModel" NVARCHAR(255) NOT NULL,
    "fRatedLoad" SMALLINT NOT NULL,
    "fSomething" REAL,
    "fSpring" REAL,
    "fFreeHeight" SMALLINT,
    "fCheck" REAL,
    PRIMARY KEY ("fDeflection", "fModel")
);

CREATE TABLE tUnits (
    "fUnitType" NVARCHAR(255) NOT NULL,
    "fUnitId" SMALLINT NOT NULL,
    "fUnitText" NVARCHAR(255),
    "fOrder" SMALLINT,
    "fVisible" BIT,
    "COMPILE" BIT,
    PRIMARY KEY ("fUnitType", "fUnitId")
);

CREATE TABLE tDuctWork (
    "fDuctType" NVARCHAR(255) NOT NULL,
    "fDescription" NVARCHAR(255) NOT NULL,
    "fSupportsLength" BIT,
    PRIMARY KEY ("fDuctType", "fDescription")
);

CREATE TABLE tDuctType (
    "fDuctTypeId" INTEGER NOT NULL,
    "fDuctType" NVARCHAR(255),
    "fOrder" INTEGER,
    PRIMARY KEY ("fDuctTypeId")
);

CREATE TABLE tSubDuctType (
    "fSubDuctTypeId" INTEGER NOT NULL,
    "fSubDuctType" NVARCHAR(255),
    "fOrder" INTEGER,
    "fLengthAllowed" BIT,
    "fDuctTypeId" INTEGER,
    PRIMARY KEY ("fSubDuctTypeId")
);

CREATE TABLE tNoiseRatingCriterion (
    "fRating" NVARCHAR(255) NOT NULL,
    "f63" INTEGER,
    "f125" INTEGER,
    "f250" INTEGER,
    "f500" INTEGER,
    "f1k" INTEGER,
    "f2k" INTEGER,
    "f4k" INTEGER,
    "f8k" INTEGER,
    "fOrder" INTEGER,
    PRIMARY KEY ("fRating")
);

CREATE TABLE tOutletType (
    "fOutletTypeId" INTEGER NOT NULL,
    "fOutletType" NVARCHAR(255),
    "fOrder" INTEGER,
    PRIMARY KEY ("fOutletTypeId")
);

CREATE TABLE tSoundDesignDuctCorrections (
    "fDuctTypeId" INTEGER NOT NULL,
    "fSubDuctTypeId" INTEGER NOT NULL,
    "f63" REAL,
    "f125" REAL,
    "f250" REAL,
    "f500" REAL,
    "f1000" REAL,
    "f2000" REAL,
    "f4000" REAL,
    "f8000" REAL,
    "fMinimumWidth" INTEGER NOT NULL,
    "fMaximumWidth" INTEGER NOT NULL,
    PRIMARY KEY ("fDuctTypeId", "fSubDuctTypeId", "fMinimumWidth", "fMaximumWidth")
);

CREATE TABLE tSoundDesignAreaCorrections (
    "fCorrectionType" NVARCHAR(255) NOT NULL,
    "fArea" REAL NOT NULL,
    "f63" REAL,
    "f125" REAL,
    "f250" REAL,
    "f500" REAL,
    "f1000" REAL,
    "f2000" REAL,
    "f4000" REAL,
    "f8000" REAL,
    PRIMARY KEY ("fCorrectionType", "fArea")
);

CREATE TABLE tSoundDesignOverallCorrections (
    "fOutletTypeId" INTEGER NOT NULL,
    "f63" REAL,
    "f125" REAL,
    "f250" REAL,
    "f500" REAL,
    "f1000" REAL,
    "f2000" REAL,
    "f4000" REAL,
    "f8000" REAL,
    PRIMARY KEY ("fOutletTypeId")
);

CREATE TABLE tSoundDesignStaticInsertionLoss (
    "fModule" INTEGER NOT NULL,
    "fLength" INTEGER NOT NULL,
    "fDescription" NVARCHAR(255),
    "f63" REAL,
    "f125" REAL,
    "f250" REAL,
    "f500" REAL,
    "f1000" REAL,
    "f2000" REAL,
    "f4000" REAL,
    "f8000" REAL,
    PRIMARY KEY ("fModule", "fLength")
);

CREATE TABLE tSoundDesignAttenuatorModules (
    "fModule" INTEGER NOT NULL,
    "fDescription" NVARCHAR(255) NOT NULL,
    "fWidth" INTEGER NOT NULL,
    "fHeight" INTEGER NOT NULL,
    "fVolume1" REAL,
    "fVolume2" REAL,
    "fVolume3" REAL,
    "fVolume4" REAL,
    "fVolume5" REAL,
    "fAirwayWidth" INTEGER,
    PRIMARY KEY ("fModule", "fDescription", "fWidth", "fHeight")
);

CREATE TABLE tSoundDesignPressureLosses (
    "fModule" INTEGER NOT NULL,
    "fLength" INTEGER NOT NULL,
    "fDescription" NVARCHAR(255),
    "fLoss1" INTEGER,
    "fLoss2" INTEGER,
    "fLoss3" INTEGER,
    "fLoss4" INTEGER,
    "fLoss5" INTEGER,
    PRIMARY KEY ("fModule", "fLength")
);

CREATE TABLE tSoundDesignCylindricalAttenuators (
    "fMinimumDiameter" INTEGER NOT NULL,
    "fMaximumDiameter" INTEGER NOT NULL,
    "fDescription" NVARCHAR(255) NOT NULL,
    "fLengthXDiameter" INTEGER NOT NULL,
    "fPitchAngle" NVARCHAR(255) NOT NULL,
    "f63" INTEGER,
    "f125" INTEGER,
    "f250" INTEGER,
    "f500" INTEGER,
    "f1000" INTEGER,
    "f2000" INTEGER,
    "f4000" INTEGER,
    "f8000" INTEGER,
    PRIMARY KEY ("fMinimumDiameter", "fMaximumDiameter", "fLengthXDiameter", "fPitchAngle")
);

CREATE TABLE tFanGroupCategory (
    "fFanGroupCategoryId" INTEGER NOT NULL,
    "fFanGroupCategory" NVARCHAR(255),
    "fOrder" INTEGER,
    PRIMARY KEY ("fFanGroupCategoryId")
);

CREATE TABLE tLexiconLanguage (
    "fExportColumnName" NVARCHAR(255),
    "fLanguageKey" INTEGER NOT NULL,
    "fLanguage" NVARCHAR(255),
    "fFlag" NVARCHAR(255),
    PRIMARY KEY ("fLanguageKey")
);

CREATE TABLE tBearingLoads (
    "COMPILE" BIT,
    "fFanTestID" NVARCHAR(255) NOT NULL,
    "fStyle" NVARCHAR(255) NOT NULL,
    "fShaft" INTEGER NOT NULL,
    "fBearing" NVARCHAR(255) NOT NULL,
    "fLoad" INTEGER,
    PRIMARY KEY ("fFanTestID", "fStyle", "fShaft", "fBearing")
);

CREATE TABLE tVersion (
    "fVersion" NVARCHAR(255) NOT NULL,
    "fDate" DATETIME,
    PRIMARY KEY ("fVersion")
);

CREATE TABLE tFanTypeSelection (
    "fFanTypeSelectionId" INTEGER NOT NULL,
    "fFanType" NVARCHAR(255),
    "fMinimumSpecificSpeed" INTEGER,
    "fMaximumSpecificSpeed" INTEGER,
    "fMinimumFlowConstant" REAL,
    "fMaximumFlowConstant" REAL,
    "fMinimumPressureConstant" REAL,
    "fMaximumPressureConstant" REAL,
    "COMPILE" BIT,
    PRIMARY KEY ("fFanTypeSelectionId")
);

CREATE TABLE tPlugRatings (
    "COMPILE" BIT,
    "fFanTestId" NVARCHAR(255) NOT NULL,
    "fMotorkW" REAL NOT NULL,
    "fPoles" INTEGER NOT NULL,
    "fBrand" NVARCHAR(255) NOT NULL,
    "fSpeed" INTEGER,
    "fRatedHz" INTEGER,
    "fFLC" DOUBLE,
    "fSTC" DOUBLE,
    "fMotorEfficiency" DOUBLE,
    "fMaxSpeed" INTEGER,
    "fMaxPower" DOUBLE,
    "fWeight" INTEGER,
    "fModelName" NVARCHAR(255),
    "fFrameSize" INTEGER,
    "fFrame" NVARCHAR(255),
    "fMinSpeed" INTEGER,
    PRIMARY KEY ("fFanTestId", "fBrand", "fPoles", "fMotorkW")
);

CREATE TABLE tDriveDimensions (
    "COMPILE" BIT,
    "fFanDimensionID" NVARCHAR(255) NOT NULL,
    "fArrangement" NVARCHAR(255) NOT NULL,
    "fRotation" NVARCHAR(255) NOT NULL,
    "fMotorPosition" NVARCHAR(255) NOT NULL,
    "fWidth" DOUBLE,
    "fHeight" DOUBLE,
    "fGap" DOUBLE,
    "fWhatEver" DOUBLE,
    "fFanShaft" DOUBLE,
    PRIMARY KEY ("fFanDimensionID", "fArrangement", "fRotation", "fMotorPosition")
);

CREATE VIEW tFanSelection AS
SELECT h.COMPILE AS COMPILE, h.fFanModelId AS fFanModelId, h.fFanTestId AS fFanTestId, h.fPoles AS fPoles, h.fHz AS fHz,
    h.fFanGroup AS fFanGroupId, h.fFanDesign AS fFanDesign, h.fFanSize AS fFanSize, h.fImpellerWidth AS fImpellerWidth,
    h.fFanSpeed AS fFanSpeed, t.fMaxStyle AS fMaxStyle, t.fImpellerDesign AS fImpellerDesign,
    t.fImpellerDiameter AS fImpellerDiameter, t.fFanWidth AS fFanWidth, t.fHubText AS fHubText, t.fBlades AS fBlades,
    t.fBladeText AS fBladeText, t.fTestSpeed AS fTestSpeed, t.fFanJ AS fFanJ, t.fFreeVP AS fFreeVP, t.fAMCA AS fAMCA,
    c.fFanStyle AS fFanStyle, c.fFanClass AS fFanClass, c.fStandard AS fStandard, t.fOutletArea AS fOutletArea,
    t.fInletDiameter AS fInletDiameter, t.fFanTestId AS tFanHeader_fFanTestId, h.fKfactor AS fKfactor, h.fPloss AS fPloss,
    h.fFanDimensionId AS fFanDimensionId, h.fFanModelCode AS fFanModelCode, h.fSelectionType AS fSelectionType,
    c.nConstruction AS nConstruction, c.fDrive AS fDrive, c.fOrder AS fOrder
FROM tFanHeader h
INNER JOIN tFanTests t ON t.fFanTestId = h.fFanTestId AND t.COMPILE = 1
INNER JOIN tClasses c ON c.fFanGroupId = h.fFanGroup AND h.fFanSize BETWEEN c.fMinSize AND c.fMaxSize AND c.COMPILE = 1;

CREATE VIEW vMotorBrands AS SELECT DISTINCT fBrand AS fBrand FROM tMotors WHERE COMPILE = 1;

CREATE VIEW vFanGroups AS SELECT DISTINCT fFanGroup AS fFanGroup, fFanDesign AS fFanDesign FROM tFanHeader WHERE COMPILE = 1;

CREATE VIEW DistinctRating AS SELECT DISTINCT fRating AS fRating FROM tMotors WHERE COMPILE = 1;
