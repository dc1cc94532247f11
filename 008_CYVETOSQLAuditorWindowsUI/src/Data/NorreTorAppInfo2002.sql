-- NorreTorAppInfo2002.mdb: the window places that CYVETOGeneral.Get/SetFormLocationSize keep.
CREATE TABLE [tblFormLocationSize] (
  [FormName] TEXT(255),
  [LocationX] LONG,
  [LocationY] LONG,
  [SizeHeight] LONG,
  [SizeWidth] LONG,
  [Maximized] BIT,
  CONSTRAINT [PK_tblFormLocationSize] PRIMARY KEY ([FormName]));
