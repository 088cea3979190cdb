-- Price list, built into P_Craftsman.mdb (a SQLite file keeping the Jet name) by build.sh: the
-- default list of the program. Sections, codes with material and labour prices per unit,
-- cost-book groups and ZIP code adjustments (percent added to material and labour prices).
-- A code's Quantifier is a room dimension code (W, C, F, SY, PF, PC, ND, LFWT, LFCM, ...; see
-- LoadQuantifiers) or a plain number; Measure is one of the main database's Measures.
CREATE TABLE Codes ( -- key: Section+Code, which CodeExists checks before an insert (UPDATE ... WHERE Code=...)
  Section TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Definition MEMO,
  Sub1 TEXT COLLATE NOCASE,
  Sub2 TEXT COLLATE NOCASE,
  Sub3 TEXT COLLATE NOCASE,
  Measure TEXT COLLATE NOCASE,
  Process TEXT COLLATE NOCASE,
  Quantifier TEXT COLLATE NOCASE,
  MaterialCostPer REAL, -- Single
  LaborCostPer REAL,
  Included INT, -- 1 shown / 0 hidden; SQL uses Included=1
  CraftsmanGroup TEXT COLLATE NOCASE,
  CombineCode TEXT COLLATE NOCASE, -- codes of a combined item, separated by |
  Seq INT, -- 99999 = unsorted
  IgnoreZIPCodeAdjustment BIT DEFAULT 0, -- ALTER ... bit (ModifyPriceDatabase); written 0/1, read <>0
  PRIMARY KEY (Section, Code)
);
CREATE TABLE Sections ( -- key: Section
  Section TEXT COLLATE NOCASE,
  SectionDefinition TEXT COLLATE NOCASE,
  SectionFilter TEXT COLLATE NOCASE,
  PRIMARY KEY (Section)
);
CREATE TABLE CraftsmanGroups ( -- key: CraftsmanGroup; positional INSERT VALUES (CraftsmanGroup,Definition,LongDescription)
  CraftsmanGroup TEXT COLLATE NOCASE,
  Definition MEMO,
  LongDescription MEMO,
  PRIMARY KEY (CraftsmanGroup)
);
CREATE TABLE ZIPCodeFactors ( -- key ZIP; factors are Integer percentages
  ZIP TEXT COLLATE NOCASE,
  MaterialFactor INT,
  LaborFactor INT,
  PRIMARY KEY (ZIP)
);
CREATE TABLE _Version (UpdateLevel INT, Dated DATETIME); -- only dead code (UpdatePriceListVersion)

INSERT INTO Sections (Section, SectionDefinition, SectionFilter) VALUES
  ('CLN', 'Cleaning', 'Interior|General'),
  ('DEM', 'Demolition & Removal', 'General'),
  ('DRY', 'Drywall', 'Interior'),
  ('FLR', 'Flooring', 'Interior'),
  ('INS', 'Insulation', 'Interior'),
  ('PNT', 'Painting', 'Interior|Exterior'),
  ('TRM', 'Finish Carpentry & Trim', 'Interior');

INSERT INTO CraftsmanGroups (CraftsmanGroup, Definition, LongDescription) VALUES
  ('1010', 'Gypsum wallboard', 'Gypsum drywall hung with screws, taped, three coats of joint compound, sanded ready for paint. Costs include corner bead, fasteners and 10% waste.'),
  ('1020', 'Interior painting', 'Latex paint applied by brush and roller on previously painted or primed surfaces. Costs include masking, light surface preparation and cleanup.'),
  ('1030', 'Carpet and pad', 'Tufted carpet installed over rebond pad with tackless strip. Costs include seaming, trimming and 10% waste; furniture moving is not included.'),
  ('1040', 'Wood flooring', 'Solid hardwood strip flooring nailed over wood subfloor, including felt underlayment and 8% waste.'),
  ('1050', 'Demolition', 'Selective interior demolition by hand, debris placed in a container on site. Haul-off priced separately.');

INSERT INTO Codes (Section, Code, Definition, Sub1, Sub2, Sub3, Measure, Process, Quantifier, MaterialCostPer, LaborCostPer, Included, CraftsmanGroup, CombineCode, Seq, IgnoreZIPCodeAdjustment) VALUES
  ('CLN', 'CLNFL',  'Floor cleaning, vacuum and damp mop', 'Floors', '', '', 'SF', 'CLN', 'F', 0.03, 0.22, 1, '', '', 99999, 0),
  ('CLN', 'CLNWL',  'Wall cleaning, wash down', 'Walls', '', '', 'SF', 'CLN', 'W', 0.02, 0.25, 1, '', '', 99999, 0),
  ('CLN', 'CLNFIN', 'Final construction cleaning', 'General', '', '', 'SF', 'CLN', 'F', 0.02, 0.18, 1, '', '', 99999, 0),
  ('DEM', 'DEMDW',  'Drywall, tear out and bag', 'Interior', '', '', 'SF', 'REM', 'W', 0, 0.55, 1, '1050', '', 99999, 0),
  ('DEM', 'DEMCPT', 'Carpet and pad', 'Interior', '', '', 'SY', 'REM', 'SY', 0, 1.85, 1, '1050', '', 99999, 0),
  ('DEM', 'DEMBB',  'Baseboard', 'Interior', '', '', 'LF', 'REM', 'PF', 0, 0.45, 1, '1050', '', 99999, 0),
  ('DEM', 'DEMHAUL','Debris haul-off, pickup truck load', 'Haul-off', '', '', 'EA', 'I', '1', 45.00, 125.00, 1, '1050', '', 99999, 0),
  ('DEM', 'DEMDPS', 'Dumpster, 20 yard, one week rental', 'Haul-off', '', '', 'EA', 'I', '1', 425.00, 0, 1, '', '', 99999, 1),
  ('DRY', 'DRY12',  '1/2" drywall, hung, taped, floated, ready for paint', 'Walls', '', '', 'SF', 'RR', 'W', 0.62, 1.35, 1, '1010', '', 99999, 0),
  ('DRY', 'DRY58',  '5/8" type X drywall, hung, taped, floated, ready for paint', 'Walls', 'Fire rated', '', 'SF', 'RR', 'W', 0.70, 1.45, 1, '1010', '', 99999, 0),
  ('DRY', 'DRYC12', '1/2" drywall on ceiling, hung, taped, floated, ready for paint', 'Ceilings', '', '', 'SF', 'RR', 'C', 0.62, 1.60, 1, '1010', '', 99999, 0),
  ('DRY', 'DRYPAT', 'Drywall patch, small hole up to 2 SF', 'Repairs', '', '', 'EA', 'I', '1', 8.00, 65.00, 1, '1010', '', 99999, 0),
  ('DRY', 'DRYKD',  'Knockdown texture on walls', 'Texture', '', '', 'SF', 'I', 'W', 0.12, 0.45, 1, '1010', '', 99999, 0),
  ('DRY', 'DRYMIN', 'Drywall repair', 'Repairs', '', '', 'EA', 'MC', '1', 25.00, 225.00, 1, '1010', '', 99999, 0),
  ('FLR', 'FLRCPT', 'Carpet, average grade', 'Carpet', '', '', 'SY', 'RR', 'SY', 24.50, 6.25, 1, '1030', '', 99999, 0),
  ('FLR', 'FLRPAD', 'Carpet pad, 7/16" rebond', 'Carpet', '', '', 'SY', 'RR', 'SY', 4.10, 1.10, 1, '1030', '', 99999, 0),
  ('FLR', 'FLRLVP', 'Luxury vinyl plank flooring, floating', 'Vinyl', '', '', 'SF', 'RR', 'F', 3.20, 2.10, 1, '', '', 99999, 0),
  ('FLR', 'FLROAK', 'Oak strip flooring, 3/4" x 2-1/4", unfinished', 'Wood', '', '', 'SF', 'RR', 'F', 6.80, 3.90, 1, '1040', '', 99999, 0),
  ('FLR', 'FLRSND', 'Sand and finish wood floor, 3 coats', 'Wood', '', '', 'SF', 'I', 'F', 0.85, 2.40, 1, '1040', '', 99999, 0),
  ('FLR', 'FLRTIL', 'Ceramic floor tile, 12" x 12", thinset', 'Tile', '', '', 'SF', 'RR', 'F', 4.25, 6.50, 1, '', '', 99999, 0),
  ('FLR', 'FLRCPS', 'Carpet with pad, average grade', 'Carpet', '', '', 'SY', 'RR', 'SY', 0, 0, 1, '1030', 'FLRCPT|FLRPAD', 99999, 0),
  ('INS', 'INSR13', 'Batt insulation, R-13, 3-1/2" kraft faced', 'Walls', '', '', 'SF', 'RR', 'W', 0.55, 0.40, 1, '', '', 99999, 0),
  ('INS', 'INSR30', 'Blown-in insulation, R-30, attic', 'Attic', '', '', 'SF', 'I', 'C', 0.85, 0.45, 1, '', '', 99999, 0),
  ('PNT', 'PNTW2',  'Paint walls, 2 coats', 'Walls', '', '', 'SF', 'I', 'W', 0.28, 0.62, 1, '1020', '', 99999, 0),
  ('PNT', 'PNTC2',  'Paint ceiling, 2 coats', 'Ceilings', '', '', 'SF', 'I', 'C', 0.28, 0.70, 1, '1020', '', 99999, 0),
  ('PNT', 'PNTSP',  'Seal and prime walls, 1 coat', 'Walls', '', '', 'SF', 'I', 'W', 0.18, 0.38, 1, '1020', '', 99999, 0),
  ('PNT', 'PNTBB',  'Paint baseboard, 2 coats', 'Trim', '', '', 'LF', 'I', 'PF', 0.10, 0.55, 1, '1020', '', 99999, 0),
  ('PNT', 'PNTDR',  'Paint door slab and jamb, both sides', 'Doors', '', '', 'EA', 'I', 'ND', 6.50, 38.00, 1, '1020', '', 99999, 0),
  ('PNT', 'PNTWT',  'Paint window trim, 2 coats', 'Trim', '', '', 'LF', 'I', 'LFWT', 0.08, 0.60, 1, '1020', '', 99999, 0),
  ('TRM', 'TRMBB',  'Baseboard, 3-1/4" MDF, primed', 'Base', '', '', 'LF', 'RR', 'PF', 1.35, 1.95, 1, '', '', 99999, 0),
  ('TRM', 'TRMCRN', 'Crown moulding, 3-5/8" MDF, primed', 'Crown', '', '', 'LF', 'RR', 'PC', 2.40, 3.10, 1, '', '', 99999, 0),
  ('TRM', 'TRMQR',  'Quarter round, 3/4" pine', 'Base', '', '', 'LF', 'RR', 'LFCM', 0.65, 1.05, 1, '', '', 99999, 0),
  ('TRM', 'TRMCAS', 'Door casing set, 2-1/4" colonial, both sides', 'Doors', '', '', 'EA', 'RR', 'ND', 22.00, 48.00, 1, '', '', 99999, 0),
  ('TRM', 'TRMDHC', 'Interior door, hollow core, prehung', 'Doors', '', '', 'EA', 'RR', 'ND', 95.00, 85.00, 1, '', '', 99999, 0),
  ('TRM', 'TRMDR',  'Interior door slab', 'Doors', '', '', 'EA', 'RS', '1', 0, 32.00, 1, '', '', 99999, 0);

INSERT INTO ZIPCodeFactors (ZIP, MaterialFactor, LaborFactor) VALUES
  ('10001', 8, 32), ('30301', -2, -8), ('60601', 4, 18), ('77001', -3, -12),
  ('85001', -1, -9), ('94103', 10, 38), ('98101', 6, 20), ('33101', 1, -4);

INSERT INTO _Version (UpdateLevel, Dated) VALUES (1, '2024-01-15 00:00:00');
