INSERT INTO LabPacks (ID, SKU, Name, Description, Ordinal, ModifiedUTC) VALUES (1, 'LP-CCNA', 'CCNA Labs', 'Routing and switching basics', 1, '2024-01-15 10:00:00');
INSERT INTO LabPacks (ID, SKU, Name, Description, Ordinal, ModifiedUTC) VALUES (2, 'LP-CCNP', 'CCNP Labs', 'Advanced routing', 2, '2024-02-01 09:30:00');
INSERT INTO Sections (ID, LabPackID, SKU, Name, Ordinal, ModifiedUTC) VALUES (1, 1, 'SEC-OSPF', 'OSPF', 1, '2024-01-15 10:00:00');
INSERT INTO Labs (ID, SKU, Name, Description, CompiledCurriculum, ExclusiveCurriculum, StartPage, ScrollOffset, Ordinal, General, ModifiedUTC) VALUES (1, 'LAB-OSPF1', 'Single-area OSPF', 'Two routers in area 0', 1, '', 1, 0, 1, NULL, '2024-01-15 10:00:00');
INSERT INTO Labs (ID, SKU, Name, Description, CompiledCurriculum, ExclusiveCurriculum, StartPage, ScrollOffset, Ordinal, General, ModifiedUTC) VALUES (2, 'LAB-OSPF2', 'Multi-area OSPF', 'Three routers, two areas', 1, '', 1, 0, 2, NULL, '2024-03-10 08:00:00');
