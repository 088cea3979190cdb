-- Main database template, built into iScope5_Empty.mdb (a SQLite file keeping the Jet name) by
-- build.sh. The first run copies it to <data folder>\brinoRel.mdb. Every table the program uses,
-- in the column order that positional INSERTs and reads by ordinal need; text compares without
-- case (COLLATE NOCASE) as on Jet. A table whose rows the code finds by a key has that key as its
-- PRIMARY KEY, so a row inserted twice fails as the code expects. Seed rows: RoomList, Measures,
-- Processes and the unit list preference (U1) that selects which Measures are offered.
CREATE TABLE Projects ( -- key: ProjectName (code does SELECT-then-UPDATE/INSERT); ProjectName MUST be column 1
  ProjectName TEXT COLLATE NOCASE,
  CustomerName TEXT COLLATE NOCASE,
  CustomerNameLabel TEXT COLLATE NOCASE, -- added by ModifyDatabase (ALTER ... text)
  Address TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE,
  State TEXT COLLATE NOCASE,
  ZIP TEXT COLLATE NOCASE,
  LossAddress TEXT COLLATE NOCASE,
  LossCity TEXT COLLATE NOCASE,
  LossState TEXT COLLATE NOCASE,
  LossZIP TEXT COLLATE NOCASE,
  LossType TEXT COLLATE NOCASE, -- added by ModifyDatabase
  PolicyNumber TEXT COLLATE NOCASE,
  ClaimNumber TEXT COLLATE NOCASE,
  Adjuster TEXT COLLATE NOCASE,
  InsuranceCarrier TEXT COLLATE NOCASE,
  CompanyInfo TEXT COLLATE NOCASE, -- = Companies.ShortCode (or ' None')
  OpeningStatement TEXT COLLATE NOCASE, -- = OpeningStatements.Code (or ' None')
  BillTo TEXT COLLATE NOCASE, -- = BillTo.BillToName (or ' None')
  LossDate DATETIME, -- OleDbType.Date parameter, NULL allowed
  CreateDate DATETIME, -- written as #date# literal
  SalesTaxRate REAL, -- Single, written quoted '7.5'
  Overhead INT,
  Profit INT,
  Cumulative BIT DEFAULT 0, -- written 1/0, read into Boolean
  SalesTaxPlus BIT DEFAULT 0,
  SalesTaxApplyBoth BIT DEFAULT 0,
  UserNotes MEMO, -- ALTER COLUMN ... Memo in ModifyDatabase
  PropertyType INT,
  PriceList TEXT COLLATE NOCASE, -- price-list name without P_ / .mdb
  SerialNo INTEGER, -- VB Long
  iScopeVersion TEXT COLLATE NOCASE,
  StatsShare DOUBLE, -- ALTER ... number; written 0 (share) / -1
  Template INT, -- EstimateStatus enum
  TotalValue REAL, -- Single; NULL => recomputed on load
  PRIMARY KEY (ProjectName)
);
CREATE TABLE Buildings ( -- key: ProjectName+Building; Building may be 'Bldg|Unit'
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  Sequence INT,
  PRIMARY KEY (ProjectName, Building)
);
CREATE TABLE Rooms ( -- key: ProjectName+Building+RoomName; offsets have Parent=<room>
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  Sequence INT,
  RoomName TEXT COLLATE NOCASE,
  eLength TEXT COLLATE NOCASE, -- measurement expressions, text
  eWidth TEXT COLLATE NOCASE,
  eHeight TEXT COLLATE NOCASE,
  CeilingType DOUBLE, -- ALTER ... number
  eHeightTallWall TEXT COLLATE NOCASE, -- ALTER ... text
  eHeightToPeak TEXT COLLATE NOCASE,
  eShortWallToPeak TEXT COLLATE NOCASE,
  Parent TEXT COLLATE NOCASE, -- '' for rooms; LEN(Parent)=0 used
  ExteriorWalls TEXT COLLATE NOCASE, -- e.g. 'XXXX'
  ShowMeasurements INT, -- written 1/0, tested =0
  DisableAutoSuggest BIT DEFAULT 0, -- SQL uses =False / =True; not in INSERT
  PRIMARY KEY (ProjectName, Building, RoomName)
);
CREATE TABLE Openings ( -- key: ProjectName+Building+RoomName+OpeningIndex
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  RoomName TEXT COLLATE NOCASE,
  OpeningIndex TEXT COLLATE NOCASE, -- 'Room|n' style text
  Width TEXT COLLATE NOCASE,
  Height TEXT COLLATE NOCASE,
  Type INT, -- 'Meets' wall number (Integer)
  OpensTo TEXT COLLATE NOCASE,
  Category TEXT COLLATE NOCASE, -- Door/Window/...; NULL tolerated
  PRIMARY KEY (ProjectName, Building, RoomName, OpeningIndex)
);
CREATE TABLE Fixtures ( -- key: ProjectName+Building+RoomName+FixtureName; created by ModifyDatabase (bare CREATE + ALTER ADD in this order)
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  RoomName TEXT COLLATE NOCASE,
  Sequence DOUBLE, -- number
  FixtureName TEXT COLLATE NOCASE,
  Length TEXT COLLATE NOCASE,
  Depth TEXT COLLATE NOCASE,
  Height TEXT COLLATE NOCASE,
  Walls DOUBLE, -- number
  PRIMARY KEY (ProjectName, Building, RoomName, FixtureName)
);
CREATE TABLE Tasks ( -- key: ProjectName+Building+RoomName+TaskID
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  RoomName TEXT COLLATE NOCASE,
  TaskID INT,
  Section TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Process TEXT COLLATE NOCASE,
  Definition TEXT COLLATE NOCASE,
  Quantifier TEXT COLLATE NOCASE,
  RandomNumberCalc TEXT COLLATE NOCASE,
  Qty REAL, -- Single
  Measure TEXT COLLATE NOCASE,
  MaterialCostPer REAL,
  LaborCostPer REAL,
  UserMaterialCostPer REAL,
  UserLaborCostPer REAL,
  DepPercentage INT,
  Notes MEMO, -- ALTER COLUMN [Notes] Memo
  NotesInternal INT, -- 1/0, tested =0
  ApplyTax INT, -- 1/0, NULL => default rules
  ApplyOP INT,
  StatsShare DOUBLE, -- ALTER ... number; stored inverted (0 = share)
  LogicalDelete INT DEFAULT 0, -- 1 = purge; not in INSERT
  Cost REAL, -- only dead code (CodeAlreadyUsed/DeleteDuplicateTasks)
  PRIMARY KEY (ProjectName, Building, RoomName, TaskID)
);
CREATE TABLE Depreciation ( -- positional INSERT VALUES (Level,Data,DepPercentage); key Level+Data
  Level TEXT COLLATE NOCASE, -- 'E','R','C'
  Data TEXT COLLATE NOCASE, -- project | project|building|room | code key
  DepPercentage INT,
  PRIMARY KEY (Level, Data)
);
CREATE TABLE Preferences ( -- key: ID ('G1','M3',...)
  ID TEXT COLLATE NOCASE,
  PrefData TEXT COLLATE NOCASE,
  PrefDataMemo MEMO, -- ALTER ... memo
  PRIMARY KEY (ID)
);
CREATE TABLE QuickKeys ( -- key: Category+Group+QuickButtonNumber; positional INSERT (7 values, this order)
  Category TEXT COLLATE NOCASE,
  "Group" TEXT COLLATE NOCASE,
  GroupButton DOUBLE, -- number
  QuickButtonText TEXT COLLATE NOCASE,
  QuickButtonNumber DOUBLE, -- number
  MacroGroup TEXT COLLATE NOCASE,
  MacroName TEXT COLLATE NOCASE,
  PRIMARY KEY (Category, "Group", QuickButtonNumber)
);
CREATE TABLE MacroQK ( -- legacy; read only when QuickKeys is empty (optional)
  Category TEXT COLLATE NOCASE, -- 'Category|Group'
  Macros MEMO, -- '||'-separated
  CatButton INT
);
CREATE TABLE Macros ( -- key: MacroGroup+MacroName+ID (ID 0 = group placeholder row, MacroName '_')
  MacroGroup TEXT COLLATE NOCASE,
  MacroName TEXT COLLATE NOCASE,
  ID INT,
  Section TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Process TEXT COLLATE NOCASE,
  Definition TEXT COLLATE NOCASE,
  Quantifier TEXT COLLATE NOCASE,
  Measure TEXT COLLATE NOCASE,
  MaterialCostPer REAL,
  LaborCostPer REAL,
  Notes MEMO,
  NotesInternal INT, -- 1/0, tested =1 (must NOT be BIT)
  Shortcut TEXT COLLATE NOCASE,
  PRIMARY KEY (MacroGroup, MacroName, ID)
);
CREATE TABLE PictureNotes ( -- positional INSERT VALUES(?,?,?)
  MacroName TEXT COLLATE NOCASE,
  NoteTitle TEXT COLLATE NOCASE,
  NoteText MEMO
);
CREATE TABLE Measures ( -- key: Code; positional INSERT (import); seed data (units of measure)
  Code TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  PRIMARY KEY (Code)
);
CREATE TABLE Processes ( -- key: Code; positional INSERT (import); seed data
  Code TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  Excluded BIT DEFAULT 0, -- written 'Excluded=True/False' (dead code)
  PRIMARY KEY (Code)
);
CREATE TABLE StandardFixtures ( -- created by ModifyDatabase; rewritten wholesale by SaveStandardFixtures
  GroupName TEXT COLLATE NOCASE,
  Walls DOUBLE,
  Level DOUBLE, -- 0 = group header row
  FixtureName TEXT COLLATE NOCASE,
  eLength TEXT COLLATE NOCASE,
  eDepth TEXT COLLATE NOCASE,
  eHeight TEXT COLLATE NOCASE
);
CREATE TABLE QCodes ( -- key: QCode; positional INSERT VALUES(QCode,iScopeCode)
  QCode TEXT COLLATE NOCASE,
  iScopeCode TEXT COLLATE NOCASE,
  PRIMARY KEY (QCode)
);
CREATE TABLE BillTo ( -- key: BillToName; positional INSERT (import, 7 values)
  BillToName TEXT COLLATE NOCASE,
  Address TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE,
  State TEXT COLLATE NOCASE,
  ZIP TEXT COLLATE NOCASE,
  BusinessPhone TEXT COLLATE NOCASE,
  CellPhone TEXT COLLATE NOCASE,
  PRIMARY KEY (BillToName)
);
CREATE TABLE Companies ( -- key ShortCode; SELECT C.* read by ordinal 0..5, Item(3)=ImagePath
  ShortCode TEXT COLLATE NOCASE,
  CompanyName TEXT COLLATE NOCASE,
  InfoText MEMO,
  ImagePath TEXT COLLATE NOCASE,
  PDFSuffix TEXT COLLATE NOCASE,
  DollarInPDF INT,
  StreetAddressInPDF INT,
  BillToInPDF INT,
  PRIMARY KEY (ShortCode)
);
CREATE TABLE OpeningStatements ( -- key: Code; positional INSERT (4); O.* read by ordinal
  Code TEXT COLLATE NOCASE,
  Text MEMO,
  PrintSignature BIT DEFAULT 0, -- Boolean parameter
  FontSize INT,
  PRIMARY KEY (Code)
);
CREATE TABLE Users ( -- key: UserID; created by ModifyDatabase
  UserID TEXT COLLATE NOCASE,
  Password MEMO,
  PRIMARY KEY (UserID)
);
CREATE TABLE RoomList ( -- key: ListNumber+Sequence; read only: seed data, 9 lists; Sequence 0 = list title
  ListNumber INT,
  Sequence INT,
  RoomName TEXT COLLATE NOCASE,
  PRIMARY KEY (ListNumber, Sequence)
);
CREATE TABLE CodeStats ( -- only DELETEd (DeleteCodeStats/ResetStats); must exist
  ProjectName TEXT COLLATE NOCASE,
  Room TEXT COLLATE NOCASE
);
-- created by ModifyDatabase, never used otherwise:
CREATE TABLE CachedTasks (Code TEXT COLLATE NOCASE, ProjectName TEXT COLLATE NOCASE, Definition TEXT COLLATE NOCASE, UserMaterialCost DOUBLE, UserLaborCost DOUBLE, Qty DOUBLE);
CREATE TABLE OnlineTasks (Estimate TEXT COLLATE NOCASE, Building TEXT COLLATE NOCASE, Room TEXT COLLATE NOCASE, Section TEXT COLLATE NOCASE, Code TEXT COLLATE NOCASE, Definition TEXT COLLATE NOCASE, Quantifier TEXT COLLATE NOCASE, Qty DOUBLE, Measure TEXT COLLATE NOCASE, MaterialCostPer DOUBLE, LaborCostPer DOUBLE, UserMaterialCostPer DOUBLE, UserLaborCostPer DOUBLE);
CREATE TABLE OnlineEstimates (EstimateID TEXT COLLATE NOCASE, ProjectName TEXT COLLATE NOCASE, LossCity TEXT COLLATE NOCASE, LossState TEXT COLLATE NOCASE, LossZIP TEXT COLLATE NOCASE);

-- Seed rows.
-- RoomList: nine lists for the room picker; Sequence 0 is the list's title.
INSERT INTO RoomList (ListNumber, Sequence, RoomName) VALUES
  (1, 0, 'Living Areas'), (1, 1, 'Living Room'), (1, 2, 'Family Room'), (1, 3, 'Den'), (1, 4, 'Great Room'), (1, 5, 'Sun Room'), (1, 6, 'Office'),
  (2, 0, 'Bedrooms'), (2, 1, 'Master Bedroom'), (2, 2, 'Bedroom 2'), (2, 3, 'Bedroom 3'), (2, 4, 'Bedroom 4'), (2, 5, 'Guest Room'), (2, 6, 'Nursery'),
  (3, 0, 'Bathrooms'), (3, 1, 'Master Bath'), (3, 2, 'Bathroom'), (3, 3, 'Half Bath'), (3, 4, 'Powder Room'),
  (4, 0, 'Kitchen & Dining'), (4, 1, 'Kitchen'), (4, 2, 'Dining Room'), (4, 3, 'Breakfast Nook'), (4, 4, 'Pantry'),
  (5, 0, 'Utility'), (5, 1, 'Laundry Room'), (5, 2, 'Mud Room'), (5, 3, 'Utility Room'), (5, 4, 'Mechanical Room'),
  (6, 0, 'Halls & Closets'), (6, 1, 'Hallway'), (6, 2, 'Entry'), (6, 3, 'Foyer'), (6, 4, 'Stairway'), (6, 5, 'Closet'), (6, 6, 'Walk-in Closet'), (6, 7, 'Linen Closet'),
  (7, 0, 'Basement & Attic'), (7, 1, 'Basement'), (7, 2, 'Recreation Room'), (7, 3, 'Storage Room'), (7, 4, 'Attic'),
  (8, 0, 'Garage'), (8, 1, 'Garage'), (8, 2, 'Carport'), (8, 3, 'Workshop'),
  (9, 0, 'Exterior'), (9, 1, 'Front Elevation'), (9, 2, 'Rear Elevation'), (9, 3, 'Left Elevation'), (9, 4, 'Right Elevation'), (9, 5, 'Roof'), (9, 6, 'Porch'), (9, 7, 'Deck');

-- Measures: units of measure, as the price list's Measure column uses them.
INSERT INTO Measures (Code, Description) VALUES
  ('CF', 'Cubic Feet'), ('CY', 'Cubic Yards'), ('DA', 'Days'), ('EA', 'Each'), ('GL', 'Gallons'),
  ('HR', 'Hours'), ('LF', 'Linear Feet'), ('LS', 'Lump Sum'), ('SF', 'Square Feet'), ('SQ', 'Squares (100 SF)'), ('SY', 'Square Yards');

-- Processes: what is done with an item; RR, RS, REP, REM, ADD and MC also lengthen the item's
-- description (LoadPriceListItem).
INSERT INTO Processes (Code, Description, Excluded) VALUES
  ('ADD', 'Added cost', 0), ('CLN', 'Clean', 0), ('DET', 'Detach', 0), ('I', 'Install', 0), ('M', 'Material only', 0),
  ('MC', 'Minimum charge', 0), ('R', 'Reinstall', 0), ('REM', 'Remove', 0), ('REP', 'Replace', 0),
  ('RR', 'Remove & replace', 0), ('RS', 'Remove & reinstall', 0);

-- Preferences: U1 lists the units offered in the task editor (LoadMeasures); G1 names the
-- building each new estimate starts with; ECW flags which estimate list columns show (the
-- first eight: name, street, city, state, created, status, value, bill to); F2 is how many
-- price list items a search shows before asking whether to stop.
INSERT INTO Preferences (ID, PrefData) VALUES ('U1', 'CF|CY|DA|EA|GL|HR|LF|LS|SF|SQ|SY'),
  ('G1', 'Main'), ('ECW', '1|1|1|1|1|1|1|1|0|0|0|0|0|0|0'), ('F2', '500');
