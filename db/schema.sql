-- The wing_info schema of the ICS Toolbox: each table and column that the program reads or writes.
-- Loaded by .ci/services into MariaDB (lower_case_table_names=1, sql_mode empty).

CREATE TABLE IF NOT EXISTS acfGrp (
  `aircraftType` TEXT
);
CREATE TABLE IF NOT EXISTS aircraft (
  `adf` INT,
  `burn` DOUBLE,
  `cap_radio` INT,
  `capflight` TEXT,
  `color` TEXT,
  `corporate` INT,
  `cruise` DOUBLE,
  `df` INT,
  `elt` INT,
  `Fire_ext` INT,
  `First_aid` INT,
  `Flares` INT,
  `gps` INT,
  `homebase` TEXT,
  `instrument` INT,
  `loran` INT,
  `message` INT,
  `night` INT,
  `packet` INT,
  `police_radio` INT,
  `range_hr` VARCHAR(40),
  `seats` INT,
  `signal` INT,
  `survival` INT,
  `tail` TEXT,
  `transponder` INT,
  `type` TEXT,
  `video` INT,
  `vor` INT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS APRS (
  `eventTimeStamp` DATETIME,
  `fid` VARCHAR(30),
  `id` TEXT,
  `incident` TEXT,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `model` TEXT,
  `recordnumber` INT AUTO_INCREMENT PRIMARY KEY,
  `status` TEXT,
  `type` INT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS Assets (
  `alias` TEXT,
  `assetBase` TEXT,
  `assetBaseLat` DOUBLE,
  `assetBaseLong` DOUBLE,
  `assetCallSign` TEXT,
  `assetHomeBase` TEXT,
  `assetID` TEXT,
  `assetModel` TEXT,
  `Assetstatus` TEXT,
  `assetType` TEXT,
  `HomeBase` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `model` TEXT,
  `organization` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS CAPF104 (
  `acNear` TEXT,
  `acSeparation` TEXT,
  `AirAirFreq` TEXT,
  `airspeedExpRest` TEXT,
  `altApt` TEXT,
  `altitudeAssignmentRestrictions` TEXT,
  `ata` VARCHAR(40),
  `atd` DATETIME,
  `attachments` TEXT,
  `Basecall` TEXT,
  `basefreq` TEXT,
  `basePhone` TEXT,
  `briefer` TEXT,
  `capflight` TEXT,
  `capid` INT,
  `cLclWX` TEXT,
  `comproc` TEXT,
  `cost` DOUBLE,
  `crewNotes` TEXT,
  `cSarWX` TEXT,
  `debrfPhone` INT,
  `debrfTime` TEXT,
  `debriefer` TEXT,
  `deliverableDescription` TEXT,
  `destination` TEXT,
  `effectiveness` TEXT,
  `enroutewx` TEXT,
  `eta` DATETIME,
  `etd` DATETIME,
  `ete` DATETIME,
  `FAA` INT,
  `fid` VARCHAR(30),
  `findProc` TEXT,
  `fLclWX` TEXT,
  `ForecastEnrouteWX` TEXT,
  `fro` TEXT,
  `fSarWX` TEXT,
  `fuel` VARCHAR(40),
  `gallons` DOUBLE,
  `Hazard` TEXT,
  `hobbsend` DOUBLE,
  `hobbsenroute` DOUBLE,
  `hobbsInArea` DOUBLE,
  `hobbsStart` DOUBLE,
  `hobbstotal` DOUBLE,
  `IFR` INT,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `milRte` TEXT,
  `mitigation` TEXT,
  `mobileFreq` TEXT,
  `mobileloc` TEXT,
  `mobileNear` TEXT,
  `msnWing` TEXT,
  `oil` DOUBLE,
  `origin` TEXT,
  `pilot` TEXT,
  `pilotContact` TEXT,
  `psngr1` TEXT,
  `psngr2` TEXT,
  `psngr3` TEXT,
  `psngr4` TEXT,
  `psngr5` TEXT,
  `psngr6` TEXT,
  `psngr7` TEXT,
  `receipt` TEXT,
  `releaseTime` DATETIME,
  `remarks` TEXT,
  `results` TEXT,
  `routeOfFlight` TEXT,
  `sortie` INT,
  `sortieNumber` TEXT,
  `sortiesummary` TEXT,
  `sortieType` TEXT,
  `status` TEXT,
  `tach` DOUBLE,
  `tachstart` DOUBLE,
  `tail` TEXT,
  `task` TEXT,
  `trackingNo` TEXT,
  `type` TEXT,
  `VFR` INT,
  `weatherConditions` TEXT,
  `wing` TEXT,
  `wingPay` INT,
  `wmirsSortie` INT
);
CREATE TABLE IF NOT EXISTS CAPF105 (
  `DTGday` TEXT,
  `DTGhour` TEXT,
  `DTGmonth` TEXT,
  `DTGyear` TEXT,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `messageText` TEXT,
  `MSGfrom` TEXT,
  `MSGinfo` TEXT,
  `msgtimestamp` TEXT,
  `MSGto` TEXT,
  `precedence` TEXT,
  `RCVday` TEXT,
  `RCVfrom` TEXT,
  `RCVhour` TEXT,
  `RCVmonth` TEXT,
  `RCVopr` TEXT,
  `RCVyear` TEXT
);
CREATE TABLE IF NOT EXISTS CAPF109 (
  `AC` TEXT,
  `Action` TEXT,
  `Agency` TEXT,
  `alternateAssignment` TEXT,
  `ata` DATETIME,
  `base` TEXT,
  `briefCommunications` TEXT,
  `BrieferName` TEXT,
  `capid_1` INT,
  `Clouds` TEXT,
  `cost` DOUBLE,
  `debriefer` TEXT,
  `departure` DATETIME,
  `destination` TEXT,
  `eta` DATETIME,
  `etd` DATETIME,
  `fid` VARCHAR(30),
  `GroundCover` TEXT,
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `ldrCall` TEXT,
  `LightConditions` TEXT,
  `MBcall` TEXT,
  `MBphone` TEXT,
  `miles` DOUBLE,
  `Moon` TEXT,
  `msnwing` TEXT,
  `name_1` TEXT,
  `name_10` TEXT,
  `name_2` TEXT,
  `name_3` TEXT,
  `name_4` TEXT,
  `name_5` TEXT,
  `name_6` TEXT,
  `name_7` TEXT,
  `name_8` TEXT,
  `name_9` TEXT,
  `Other` TEXT,
  `Precipation` TEXT,
  `primaryAssignment` TEXT,
  `radio_call` TEXT,
  `recommend` TEXT,
  `Remarks` TEXT,
  `Restricted` TEXT,
  `shortDesc` TEXT,
  `sortie` TEXT,
  `sortieType` TEXT,
  `status` TEXT,
  `taskforce` INT,
  `terrain` TEXT,
  `TimeDebrief` DATETIME,
  `vehicle_number` TEXT,
  `Visibility` TEXT,
  `Weather` TEXT,
  `WindSpeed` TEXT,
  `wing` TEXT,
  `wingPay` INT,
  `wmirsSortie` INT,
  `wmirsWing` TEXT
);
CREATE TABLE IF NOT EXISTS capf109_manifest (
  `incident` TEXT,
  `MbrDuty` TEXT,
  `mbrName` TEXT,
  `sortie` TEXT
);
CREATE TABLE IF NOT EXISTS CAPF109_vehicles (
  `endingOdometer` TEXT,
  `incident` TEXT,
  `make` TEXT,
  `model` TEXT,
  `sortie` TEXT,
  `startingOdometer` TEXT,
  `vehCAP` TEXT,
  `vehID` TEXT
);
CREATE TABLE IF NOT EXISTS CAPF110 (
  `aircraft` INT,
  `call` TEXT,
  `frequency` TEXT,
  `incidentDate` DATETIME,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `mission` TEXT,
  `mType` TEXT,
  `recordNumber` INT AUTO_INCREMENT PRIMARY KEY,
  `remarks` TEXT,
  `sortie` TEXT,
  `station` TEXT,
  `ztime` DATETIME
);
CREATE TABLE IF NOT EXISTS CAPF122 (
  `b1` TEXT,
  `b10` TEXT,
  `b2` TEXT,
  `b3` TEXT,
  `b4` TEXT,
  `b5` TEXT,
  `b6` TEXT,
  `b7` TEXT,
  `b8` TEXT,
  `b901` TEXT,
  `b902` TEXT,
  `b903` TEXT,
  `b904` TEXT,
  `b905` TEXT,
  `b906` TEXT,
  `b907` TEXT,
  `b908` TEXT,
  `b909` TEXT,
  `b910` TEXT,
  `b911` TEXT,
  `b912` TEXT,
  `b913` TEXT,
  `b914` TEXT,
  `b915` TEXT,
  `b916` TEXT,
  `b917` TEXT,
  `b918` TEXT,
  `b919` TEXT,
  `b920` TEXT,
  `b9rte` TEXT,
  `c1a` DOUBLE,
  `c1b` DOUBLE,
  `c2` TEXT,
  `c3` TEXT,
  `d1` TEXT,
  `d2` TEXT,
  `d2n` TEXT,
  `d2w` TEXT,
  `d3` TEXT,
  `d3b` TEXT,
  `d3d` TEXT,
  `d4` TEXT,
  `d5a` DOUBLE,
  `d5b` DOUBLE,
  `d5c` DOUBLE,
  `d5d` DOUBLE,
  `dateTimeZ` TEXT,
  `e1` TEXT,
  `e2` TEXT,
  `e3` TEXT,
  `e3n` TEXT,
  `e3w` TEXT,
  `e4` TEXT,
  `e5` TEXT,
  `e6a` DOUBLE,
  `e6b` DOUBLE,
  `e6c` DOUBLE,
  `f1` DOUBLE,
  `f2` DOUBLE,
  `f3` TEXT,
  `f4` TEXT,
  `f4a` TEXT,
  `fid` VARCHAR(30),
  `g1` MEDIUMTEXT,
  `mission` TEXT,
  `missiondate` VARCHAR(40),
  `multiWing` MEDIUMTEXT,
  `organization` TEXT,
  `recordNumber` INT AUTO_INCREMENT PRIMARY KEY,
  `report` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS CAPF99 (
  `acnt` INT,
  `actFlightTime` TEXT,
  `aircraftType` TEXT,
  `alertCount` INT,
  `date` DATETIME,
  `departure` TEXT,
  `destination` TEXT,
  `estFlightTime` TEXT,
  `eta` TEXT,
  `fid` VARCHAR(30),
  `froCAPID` INT,
  `mission` TEXT,
  `missionSymbol` TEXT,
  `Nnumber` TEXT,
  `pilot` TEXT,
  `psngr1` TEXT,
  `psngr2` TEXT,
  `psngr3` TEXT,
  `psngr4` TEXT,
  `psngr5` TEXT,
  `psngr6` TEXT,
  `psngr7` TEXT,
  `releaserName` TEXT
);
CREATE TABLE IF NOT EXISTS CHARTS (
  `chart` TEXT,
  `ident` TEXT,
  `maxLat` DOUBLE,
  `maxLong` DOUBLE,
  `minLat` DOUBLE,
  `minLong` DOUBLE
);
CREATE TABLE IF NOT EXISTS CrashLocator (
  `acType` TEXT,
  `eventDate` DATETIME,
  `grid` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `remarks` TEXT,
  `tail` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS Customers (
  `contact` TEXT,
  `email` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `org` TEXT,
  `phone` TEXT,
  `title` TEXT
);
CREATE TABLE IF NOT EXISTS demoResources (
  `callsign` TEXT,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `tailNo` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS DryRates (
  `model` TEXT,
  `rate` DOUBLE
);
CREATE TABLE IF NOT EXISTS Events (
  `eventName` TEXT,
  `fid` VARCHAR(30),
  `incident` TEXT
);
CREATE TABLE IF NOT EXISTS Facilities (
  `facilityAltPhone` TEXT,
  `facilityCloudName` TEXT,
  `facilityCloudUserName` TEXT,
  `facilityEmail` TEXT,
  `facilityFAX` TEXT,
  `facilityLocation` TEXT,
  `facilityName` TEXT,
  `facilityPhone` TEXT,
  `facilityPOC` TEXT,
  `facilityType` TEXT,
  `incident` TEXT,
  `nextLevel` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS fmbWxHistory (
  `mission` TEXT
);
CREATE TABLE IF NOT EXISTS fsarwxhistory (
  `mission` TEXT
);
CREATE TABLE IF NOT EXISTS GndSortieList (
  `ETD` DATETIME,
  `facility` TEXT,
  `incident` TEXT,
  `sortieNo` TEXT
);
CREATE TABLE IF NOT EXISTS Grid (
  `chart` TEXT,
  `fid` VARCHAR(30),
  `Grid` TEXT,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `pod` INT,
  `s1` TEXT,
  `sectionID` TEXT,
  `sortie` TEXT
);
CREATE TABLE IF NOT EXISTS gridObjects (
  `incident` TEXT,
  `routeName` TEXT
);
CREATE TABLE IF NOT EXISTS ic (
  `mission` TEXT
);
CREATE TABLE IF NOT EXISTS ICS201 (
  `eventTime` DATETIME,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `incident` TEXT,
  `type` TEXT,
  `value1` MEDIUMTEXT,
  `Wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS202 (
  `author` TEXT,
  `control` MEDIUMTEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `objectives` MEDIUMTEXT,
  `safety` MEDIUMTEXT,
  `startTime` DATETIME,
  `weather` MEDIUMTEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS203 (
  `branch` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `leader` TEXT,
  `leaderCAPID` INT,
  `mySection` TEXT,
  `unitType` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS205 (
  `author` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `icpCall` TEXT,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `periodEnd` DATETIME,
  `periodStart` DATETIME,
  `specialinstructions` MEDIUMTEXT,
  `timePrepared` VARCHAR(40),
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS205detail (
  `altname` TEXT,
  `AltNameRow` TEXT,
  `AssignmentRow` TEXT,
  `channel` TEXT,
  `description` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `frequency` TEXT,
  `FunctionRow` TEXT,
  `GeoAreaRow` TEXT,
  `incident` TEXT,
  `Mode` TEXT,
  `remarksRow` TEXT,
  `value110` TEXT,
  `Zone` TEXT
);
CREATE TABLE IF NOT EXISTS ICS206 (
  `aidContact1` TEXT,
  `aidLoc1` TEXT,
  `aidName1` TEXT,
  `aidPara1` INT,
  `ALS1` INT,
  `baseName` TEXT,
  `fid` VARCHAR(30),
  `hosAir1` TEXT,
  `HosBurn1` INT,
  `hosBurn2` INT,
  `hosContact1` TEXT,
  `hosContact2` TEXT,
  `hosGnd1` TEXT,
  `hosGnd2` TEXT,
  `hosHelo1` INT,
  `hosHelo2` INT,
  `hosLoc1` TEXT,
  `hosLoc2` TEXT,
  `hosName1` TEXT,
  `hosName2` TEXT,
  `PreparedBy` TEXT,
  `procedures` TEXT,
  `transContact1` TEXT,
  `transContact2` TEXT,
  `transLoc1` TEXT,
  `transName1` TEXT
);
CREATE TABLE IF NOT EXISTS ICS206Alias (
  `facility` TEXT,
  `incident` TEXT,
  `MedName` TEXT
);
CREATE TABLE IF NOT EXISTS ICS207 (
  `capid` INT,
  `dutyPosition` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `incident` TEXT,
  `incidentDate` DATETIME,
  `name` TEXT,
  `position` TEXT,
  `type` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS208 (
  `facility` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `incidentNumber` TEXT,
  `periodEnd` DATETIME,
  `periodStart` DATETIME,
  `preparedBy` TEXT,
  `safetyMessage` MEDIUMTEXT,
  `timePrepared` VARCHAR(40)
);
CREATE TABLE IF NOT EXISTS ICS209 (
  `box25` TEXT,
  `box26` TEXT,
  `box27` TEXT,
  `box28` TEXT,
  `box29` TEXT,
  `box30` TEXT,
  `box33` TEXT,
  `box35` TEXT,
  `box36` TEXT,
  `box37` TEXT,
  `Box4` TEXT,
  `box40` TEXT,
  `box41` TEXT,
  `Box5` TEXT,
  `box53` TEXT,
  `facility` TEXT,
  `icsPosition` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `opperiodEnd` DATETIME,
  `preparedBy` TEXT,
  `reportNumber` INT,
  `reportVersion` TEXT,
  `submitted` DATETIME,
  `timecreated` DATETIME,
  `timeZone` TEXT
);
CREATE TABLE IF NOT EXISTS ICS211 (
  `age` INT,
  `agncy` TEXT,
  `assignment` TEXT,
  `capid` INT,
  `charges` DOUBLE,
  `checkin` VARCHAR(40),
  `checkout` VARCHAR(40),
  `departurePoint` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `homeBase` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `methodOfTravel` TEXT,
  `name` TEXT,
  `persnl` INT,
  `qualification` TEXT,
  `stagingArea` TEXT,
  `wing` TEXT,
  `wmirsWing` TEXT
);
CREATE TABLE IF NOT EXISTS ics213 (
  `fid` VARCHAR(30),
  `fromPos` TEXT,
  `incident` TEXT,
  `msgFrom` TEXT,
  `msgmemo` TEXT,
  `msgTo` TEXT,
  `refNum` DATETIME,
  `replier` TEXT,
  `reply` TEXT,
  `replySent` DATETIME,
  `subject` TEXT,
  `toPos` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS214 (
  `incident` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ics215 (
  `incident` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS ICS218 (
  `aircraft` INT,
  `asset` TEXT,
  `available` INT,
  `capComm` INT,
  `checkin` VARCHAR(40),
  `checkout` DATETIME,
  `corporate` INT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `fuel` DOUBLE,
  `homeBase` TEXT,
  `hrs` DOUBLE,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `model` TEXT,
  `number` TEXT,
  `owner` INT,
  `ownerName` TEXT,
  `radioCall` TEXT,
  `seats` INT,
  `stagingArea` TEXT,
  `state` TEXT,
  `vehMake` TEXT,
  `vehMedical` INT,
  `vehType` TEXT,
  `wing` TEXT,
  `WMIRSwing` TEXT
);
CREATE TABLE IF NOT EXISTS ICSprocedures (
  `AirCom` TEXT,
  `AirFind` TEXT,
  `endTime` VARCHAR(40),
  `GndCom` TEXT,
  `GndFind` TEXT,
  `incident` TEXT,
  `startTime` VARCHAR(40),
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS IMUparameters (
  `fid` VARCHAR(30),
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `misc` BIGINT,
  `pName` TEXT,
  `pValue` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS IncidentComplex (
  `incident` TEXT,
  `name` TEXT
);
CREATE TABLE IF NOT EXISTS Instructions (
  `Incident` TEXT,
  `Instructions` TEXT,
  `title` TEXT
);
CREATE TABLE IF NOT EXISTS iToolBoxAssets (
  `assetBaseLat` DOUBLE,
  `assetBaseLong` DOUBLE,
  `assetCallSign` TEXT,
  `assetID` TEXT,
  `assetModel` TEXT,
  `assetType` TEXT,
  `homebase` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `organization` TEXT,
  `state` TEXT
);
CREATE TABLE IF NOT EXISTS leads (
  `closed` INT,
  `contactAddr` TEXT,
  `contactAge` TEXT,
  `contactAlt` TEXT,
  `contactCell` TEXT,
  `contactCity` TEXT,
  `contactPhone` TEXT,
  `contactQual` TEXT,
  `contactState` TEXT,
  `contactWork` TEXT,
  `contactZIP` TEXT,
  `description` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `gndAlt` TEXT,
  `gndColor` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `infLat` TEXT,
  `infLong` TEXT,
  `informAlt` TEXT,
  `intAddr` TEXT,
  `intAlt` TEXT,
  `intCell` TEXT,
  `intCity` TEXT,
  `intDate` DATETIME,
  `inteMail` TEXT,
  `intHome` TEXT,
  `intName` TEXT,
  `intNameFirst` TEXT,
  `intRec` TEXT,
  `intWork` TEXT,
  `invAlt` TEXT,
  `invCell` TEXT,
  `invHome` TEXT,
  `invMail` TEXT,
  `invWork` TEXT,
  `lastName` TEXT,
  `latitude` DOUBLE,
  `leadclosed` DATETIME,
  `leadName` TEXT,
  `leadNumber` INT,
  `leadTime` DATETIME,
  `longitude` DOUBLE,
  `reportedBy` TEXT,
  `resolution` TEXT,
  `sightAlt` TEXT,
  `sightCity` TEXT,
  `sightColor` TEXT,
  `sightDist` TEXT,
  `sightEng` TEXT,
  `sightEvent` TEXT,
  `sightGear` TEXT,
  `sightHdng` TEXT,
  `sighting` TEXT,
  `sightLoc` TEXT,
  `sightMark` TEXT,
  `sightRemarks` TEXT,
  `sightSound` TEXT,
  `sightSpeed` TEXT,
  `sightState` TEXT,
  `sightTime` TEXT,
  `sightWing` TEXT,
  `type` TEXT,
  `wing` TEXT,
  `wxDesc` TEXT,
  `wxVis` TEXT
);
CREATE TABLE IF NOT EXISTS ledger (
  `incident` TEXT
);
CREATE TABLE IF NOT EXISTS linkADSB (
  `aliasTail` TEXT,
  `callSign` TEXT,
  `deltaLat` DOUBLE,
  `deltaLong` DOUBLE,
  `incident` TEXT,
  `key` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS LocalCommLog (
  `callSign` TEXT,
  `channelReference` TEXT,
  `entryType` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incidentNumber` TEXT,
  `latitudeString` TEXT,
  `logTimeString` TEXT,
  `longitudeString` TEXT,
  `messageType` TEXT,
  `sortieNumber` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS mbrAch (
  `achvid` INT,
  `capid` INT,
  `status` TEXT
);
CREATE TABLE IF NOT EXISTS MbrContact (
  `capid` INT,
  `contact` TEXT,
  `priority` TEXT,
  `type` TEXT
);
CREATE TABLE IF NOT EXISTS mbrTsk (
  `capid` INT,
  `taskID` INT
);
CREATE TABLE IF NOT EXISTS MemAchvActivePnd (
  `AchvID` INT,
  `capid` INT,
  `Completed` DATETIME,
  `Expiration` DATETIME,
  `status` TEXT
);
CREATE TABLE IF NOT EXISTS member (
  `CAPID` INT,
  `dob` VARCHAR(40),
  `expiration` VARCHAR(40),
  `nameFirst` TEXT,
  `nameLast` TEXT,
  `nameMiddle` TEXT,
  `nameSuffix` TEXT,
  `rank` TEXT,
  `region` TEXT,
  `type` TEXT,
  `unit` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS mission_info (
  `closeDate` VARCHAR(40),
  `mission` TEXT,
  `mission_base` TEXT,
  `mission_type` TEXT,
  `missionName` TEXT,
  `missionSymbol` TEXT,
  `perstart` DATETIME,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS MissionLog (
  `contact` TEXT,
  `event` TEXT,
  `eventTime` DATETIME,
  `incident` TEXT,
  `myid` TEXT,
  `mysection` TEXT,
  `section` TEXT
);
CREATE TABLE IF NOT EXISTS NatAircraft (
  `acCode` TEXT,
  `tailNo` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS NatMbrTasks (
  `CAPID` INT,
  `completed` DATETIME,
  `Expiration` DATETIME,
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `taskid` INT
);
CREATE TABLE IF NOT EXISTS natMember (
  `capid` INT,
  `dateMod` VARCHAR(40),
  `dob` DATETIME,
  `expiration` DATETIME,
  `namefirst` TEXT,
  `nameLast` TEXT,
  `nameMiddle` TEXT,
  `nameSuffix` TEXT,
  `rank` TEXT,
  `region` TEXT,
  `type` TEXT,
  `unit` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS NHQdesignators (
  `designator` TEXT,
  `reference` TEXT,
  `sequence` INT
);
CREATE TABLE IF NOT EXISTS Personnel (
  `assistant` INT,
  `capid` INT,
  `duty` TEXT,
  `incidentDate` DATETIME,
  `mission` TEXT,
  `name` TEXT,
  `recordNumber` INT AUTO_INCREMENT PRIMARY KEY
);
CREATE TABLE IF NOT EXISTS phoneLog (
  `incident` TEXT
);
CREATE TABLE IF NOT EXISTS photos (
  `incidentNumber` TEXT
);
CREATE TABLE IF NOT EXISTS PUBAPRTS (
  `ident` TEXT,
  `newLat` DOUBLE,
  `newLong` DOUBLE
);
CREATE TABLE IF NOT EXISTS PUBARPTS (
  `city` TEXT,
  `ident` TEXT,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `state` TEXT
);
CREATE TABLE IF NOT EXISTS registration (
  `application` TEXT,
  `email` TEXT,
  `lastLogin` VARCHAR(40),
  `logins` INT,
  `machineName` TEXT,
  `organization` TEXT,
  `ownerName` TEXT,
  `regdate` VARCHAR(40),
  `state` TEXT
);
CREATE TABLE IF NOT EXISTS Requests (
  `altDates` TEXT,
  `contact` TEXT,
  `contactAvail` TEXT,
  `contactEmail` TEXT,
  `contactPhone` TEXT,
  `contactTitle` TEXT,
  `customer` TEXT,
  `dateReceived` DATETIME,
  `deliverables` TEXT,
  `deliveredAt` DATETIME,
  `deliveredTo` TEXT,
  `endTime` DATETIME,
  `eventName` TEXT,
  `incident` TEXT,
  `location` TEXT,
  `loName` TEXT,
  `mou` TEXT,
  `msnSymbol` TEXT,
  `planning` DATETIME,
  `priority` TEXT,
  `relPriority` TEXT,
  `request` TEXT,
  `resultFormat` TEXT,
  `resultXmit` TEXT,
  `sequence` INT,
  `startTime` DATETIME
);
CREATE TABLE IF NOT EXISTS RouteAssets (
  `incident` TEXT,
  `incidentDate` DATETIME,
  `seglat0` DOUBLE,
  `segLat1` DOUBLE,
  `segLong0` DOUBLE,
  `segLong1` DOUBLE,
  `tasking` TEXT,
  `width` DOUBLE
);
CREATE TABLE IF NOT EXISTS routeSegments (
  `incident` TEXT
);
CREATE TABLE IF NOT EXISTS SituationObjects (
  `address` TEXT,
  `agency` TEXT,
  `chart` TEXT,
  `city` TEXT,
  `fid` VARCHAR(30),
  `fullAddressVal` TEXT,
  `Grid` TEXT,
  `group` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentName` TEXT,
  `lat0` TEXT,
  `lat1` TEXT,
  `long0` TEXT,
  `modified` BIGINT,
  `objLabel` TEXT,
  `objName` TEXT,
  `objType` TEXT,
  `priority` TEXT,
  `quality` TEXT,
  `section` TEXT,
  `sector` TEXT,
  `state` TEXT,
  `targetName` TEXT,
  `tasking` MEDIUMTEXT,
  `taskNo` INT,
  `V00` TEXT,
  `V01` TEXT,
  `V02` TEXT,
  `V03` TEXT,
  `V04` TEXT,
  `V05` TEXT,
  `V06` TEXT,
  `V07` TEXT,
  `V08` TEXT,
  `V09` TEXT,
  `V10` TEXT,
  `v11` TEXT,
  `wing` TEXT,
  `zip` TEXT
);
CREATE TABLE IF NOT EXISTS sortieContacts (
  `air` INT,
  `eventTime` VARCHAR(40),
  `eventType` TEXT,
  `fid` VARCHAR(30),
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `sortie` TEXT,
  `sortieNumber` TEXT,
  `source` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS SortieList (
  `ATA` DATETIME,
  `ATD` DATETIME,
  `callsign` TEXT,
  `departureLocation` TEXT,
  `destination` TEXT,
  `enroute` VARCHAR(40),
  `estArrival` VARCHAR(40),
  `estDeparture` VARCHAR(40),
  `facility` TEXT,
  `fuel` DOUBLE,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `pilot` TEXT,
  `sortieDate` DATETIME,
  `sortieNumber` TEXT,
  `sortieType` TEXT,
  `status` TEXT,
  `tail` TEXT,
  `tailNo` TEXT,
  `trackingNo` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS sorties (
  `airport` TEXT,
  `asset` TEXT,
  `ata` DATETIME,
  `atd` DATETIME,
  `callSign` TEXT,
  `cost` DOUBLE,
  `crew` TEXT,
  `departure` TEXT,
  `destination` TEXT,
  `ETA` TEXT,
  `ETD` TEXT,
  `ETE` DOUBLE,
  `facility` TEXT,
  `hobbs` DOUBLE,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `lastContact` TEXT,
  `Mission` TEXT,
  `model` TEXT,
  `opPeriod` VARCHAR(40),
  `PilotID` TEXT,
  `pilotName` TEXT,
  `results` TEXT,
  `sortie` TEXT,
  `SortieType` TEXT,
  `spot` TEXT,
  `status` TEXT,
  `task` TEXT,
  `trackingNo` TEXT,
  `type` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS SPOTassets (
  `link` TEXT,
  `linkName` TEXT
);
CREATE TABLE IF NOT EXISTS Targets (
  `address` TEXT,
  `chart` TEXT,
  `city` TEXT,
  `contact` TEXT,
  `delivery` MEDIUMTEXT,
  `desired` DATETIME,
  `email` TEXT,
  `facility` TEXT,
  `fid` VARCHAR(30),
  `fulladdressval` TEXT,
  `Grid` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `latitude` DOUBLE,
  `longitude` DOUBLE,
  `objective` MEDIUMTEXT,
  `organization` TEXT,
  `phone` TEXT,
  `priority` TEXT,
  `quality` TEXT,
  `received` DATETIME,
  `resource` TEXT,
  `section` TEXT,
  `sector` TEXT,
  `state` TEXT,
  `targetName` TEXT,
  `type` TEXT,
  `zip` TEXT
);
CREATE TABLE IF NOT EXISTS targetTemplate (
  `objective` MEDIUMTEXT,
  `resource` TEXT,
  `title` TEXT,
  `type` TEXT
);
CREATE TABLE IF NOT EXISTS Taskings (
  `areaOfOperations` TEXT,
  `communications` TEXT,
  `completed` DATETIME,
  `contact` TEXT,
  `contingencies` TEXT,
  `deliverables` MEDIUMTEXT,
  `description` MEDIUMTEXT,
  `dueDate` DATETIME,
  `fid` VARCHAR(30),
  `hazards` TEXT,
  `incident` TEXT,
  `instructions` MEDIUMTEXT,
  `planner` TEXT,
  `safety` TEXT,
  `sequence` INT,
  `shortDesc` TEXT,
  `sortie` TEXT,
  `sortiePurpose` TEXT,
  `taskClass` TEXT,
  `taskStatus` TEXT,
  `taskType` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS TaskRequestNames (
  `agency` TEXT,
  `facility` TEXT,
  `incident` TEXT,
  `pgroup` TEXT,
  `targetName` TEXT,
  `taskNo` INT
);
CREATE TABLE IF NOT EXISTS TaskRequests (
  `agency` TEXT,
  `assignedToSortie` TEXT,
  `contact` TEXT,
  `deliverables` MEDIUMTEXT,
  `description` MEDIUMTEXT,
  `dueDTG` VARCHAR(40),
  `eMail` TEXT,
  `facility` TEXT,
  `id` INT AUTO_INCREMENT PRIMARY KEY,
  `incident` TEXT,
  `pgroup` TEXT,
  `phone` TEXT,
  `phoneNumber` TEXT,
  `position` TEXT,
  `preparedBy` TEXT,
  `reqstDTG` VARCHAR(40),
  `reqType` TEXT,
  `requestNo` TEXT,
  `safetyDTG` VARCHAR(40),
  `safetyName` TEXT,
  `shortName` TEXT,
  `taskNo` INT
);
CREATE TABLE IF NOT EXISTS Teams (
  `base` TEXT,
  `capid` INT,
  `creationTime` VARCHAR(40),
  `disposition` TEXT,
  `dutyPosition` TEXT,
  `incident` TEXT,
  `incidentDate` DATETIME,
  `leader` INT,
  `leaderName` TEXT,
  `memberName` TEXT,
  `OKtypes` TEXT,
  `teamType` TEXT,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS toolBoxSync (
  `incident` TEXT,
  `userName` TEXT
);
CREATE TABLE IF NOT EXISTS vehicles (
  `approved` INT DEFAULT 0,
  `callsign` TEXT,
  `cap` INT DEFAULT 0,
  `cap_id` TEXT,
  `color` TEXT,
  `corporate` INT DEFAULT 0,
  `df` INT DEFAULT 0,
  `expiration` VARCHAR(40),
  `fa` INT DEFAULT 0,
  `fExt` INT DEFAULT 0,
  `fid` VARCHAR(30),
  `license` TEXT,
  `make` TEXT,
  `model` TEXT,
  `recordNumber` INT AUTO_INCREMENT PRIMARY KEY,
  `roof` TEXT,
  `sar` INT DEFAULT 0,
  `seats` INT,
  `state` TEXT,
  `type` TEXT,
  `vehALE` INT,
  `vehCAPradio` INT,
  `vehDF` INT,
  `vehEncryption` INT,
  `vehMedical` INT,
  `vehRepeater` INT,
  `vehScanner` INT,
  `vehState` TEXT,
  `vhf` INT DEFAULT 0,
  `wing` TEXT
);
CREATE TABLE IF NOT EXISTS waypoints (
  `incident` TEXT
);
CREATE TABLE IF NOT EXISTS WingDesignators (
  `designator` TEXT,
  `remarks` TEXT,
  `sequence` INT,
  `wing` TEXT
);
