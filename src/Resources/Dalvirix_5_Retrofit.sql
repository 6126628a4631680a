-- Damper actuators, retrofit of existing valves and damper actuators,
-- competitor products and replacements. Invented products and makers.

-- Damper actuators and valve retrofit actuators (Region 1)
INSERT INTO Actuators (MfgPartNumber, Region, ActuatorDescription, ActuatorDatasheet, ActuatorDatasheetLink, ActuatorMarketDescription, ActuatorProductLine, ActuatorSignal, ActuatorSignalRange, ActuatorPowerSourceFlags, ActuatorPowerSupplyType, ActuatorAuxSwitches, ActuatorNemaRating, ActuatorRunningTime, ActuatorConnection, ActuatorPositionFeedback, ActuatorRotationStroke, ActuatorTorque, ActuatorForce, ActuatorDamper, ActuatorDamperPreselect, ActuatorValveRetrofit, TandemMount, HasJackshaft) VALUES
('DA05-3', 1, 'EN=Damper actuator 5 Nm, AC/DC 24 V, 3-point', 'EN=da05_en.pdf|DE=da05_de.pdf', 'da05_en.pdf', 'DA05-3', 1, 2, '|2|', '|4|', 1, 1, 3, 90, 1, 1, 5, '44', NULL, -1, 3, 0, 0, 0),
('DA05-SR', 1, 'EN=Damper actuator 5 Nm, AC/DC 24 V, modulating', 'EN=da05_en.pdf|DE=da05_de.pdf', 'da05_en.pdf', 'DA05-SR', 1, 3, '|4||5||7|', '|4|', 1, 1, 3, 90, 1, 2, 5, '44', NULL, -1, 3, 0, 0, 0),
('DA10-SR', 1, 'EN=Damper actuator 10 Nm, AC/DC 24 V, modulating, auxiliary switch', 'EN=da10_en.pdf|DE=da10_de.pdf', 'da10_en.pdf', 'DA10-SR', 1, 3, '|4||5||7|', '|4|', 1, 2, 3, 90, 1, 2, 5, '88', NULL, -1, 3, 0, 0, 0),
('DB20-SR', 1, 'EN=Damper actuator 20 Nm, AC/DC 24 V, modulating', 'EN=db20_en.pdf|DE=db20_de.pdf', 'db20_en.pdf', 'DB20-SR', 2, 3, '|4||5||7|', '|4|', 1, 1, 5, 150, 1, 2, 5, '177', NULL, -1, 3, 0, -1, -1),
('DB40-3', 1, 'EN=Damper actuator 40 Nm, AC 100...240 V, 3-point', 'EN=db40_en.pdf|DE=db40_de.pdf', 'db40_en.pdf', 'DB40-3', 2, 2, '|2|', '|1||6|', 1, 1, 5, 150, 1, 1, 5, '354', NULL, -1, 3, 0, -1, -1),
('DSR10-SR', 1, 'EN=Spring return damper actuator 10 Nm, AC/DC 24 V, modulating', 'EN=dsr10_en.pdf|DE=dsr10_de.pdf', 'dsr10_en.pdf', 'DSR10-SR', 3, 3, '|4||5||7|', '|4|', 1, 1, 5, 90, 1, 2, 5, '88', NULL, -1, 2, 0, 0, 0),
('DSR10-F', 1, 'EN=Spring return damper actuator 10 Nm, AC 24...240 V, open/close', 'EN=dsr10_en.pdf|DE=dsr10_de.pdf', 'dsr10_en.pdf', 'DSR10-F', 3, 1, '|1||110|', '|7|', 1, 2, 5, 60, 1, 1, 5, '88', NULL, -1, 2, 0, 0, 0),
('DE10-SR', 1, 'EN=Damper actuator 10 Nm with electronic fail-safe, AC/DC 24 V, modulating', 'EN=de10_en.pdf|DE=de10_de.pdf', 'de10_en.pdf', 'DE10-SR', 3, 3, '|4||5||7|', '|4|', 1, 1, 5, 35, 1, 2, 5, '88', NULL, -1, 1, 0, 0, 0),
('DL500-SR', 1, 'EN=Linear damper actuator 500 N, AC/DC 24 V, modulating', 'EN=dl500_en.pdf|DE=dl500_de.pdf', 'dl500_en.pdf', 'DL500-SR', 4, 3, '|4||5||7|', '|4|', 1, 1, 3, 150, 1, 2, 2, '112', NULL, -1, 4, 0, 0, 0),
('DFS10-F', 1, 'EN=Fire and smoke damper actuator 10 Nm, AC 230 V', 'EN=dfs10_en.pdf|DE=dfs10_de.pdf', 'dfs10_en.pdf', 'DFS10-F', 5, 1, '|1|', '|1|', 2, 2, 5, 60, 1, 1, 5, '88', NULL, -1, 5, 0, 0, 0),
('RG24-3', 1, 'EN=Retrofit linear actuator 700 N, AC/DC 24 V, 3-point', 'EN=rg24_en.pdf|DE=rg24_de.pdf', 'rg24_en.pdf', 'RG24-3', 20, 2, '|2|', '|4|', 1, 1, 3, 150, 2, 1, 1, '150', NULL, 0, 4, -1, 0, 0),
('RG24-SR', 1, 'EN=Retrofit linear actuator 700 N, AC/DC 24 V, modulating', 'EN=rg24_en.pdf|DE=rg24_de.pdf', 'rg24_en.pdf', 'RG24-SR', 20, 3, '|4||5||7|', '|4|', 1, 1, 3, 150, 2, 2, 1, '150', NULL, 0, 4, -1, 0, 0),
('RGF24-SR', 1, 'EN=Retrofit linear actuator 500 N with spring return, AC/DC 24 V, modulating', 'EN=rgf24_en.pdf|DE=rgf24_de.pdf', 'rgf24_en.pdf', 'RGF24-SR', 20, 3, '|4||5||7|', '|4|', 1, 1, 5, 150, 2, 2, 1, '110', NULL, 0, 2, -1, 0, 0),
('RB24-SR', 1, 'EN=Retrofit rotary actuator 20 Nm, AC/DC 24 V, modulating', 'EN=rb24_en.pdf|DE=rb24_de.pdf', 'rb24_en.pdf', 'RB24-SR', 21, 3, '|4||5||7|', '|4|', 1, 1, 5, 90, 2, 2, 5, '177', NULL, 0, 3, -1, -1, 0),
('RB230-3', 1, 'EN=Retrofit rotary actuator 20 Nm, AC 230 V, 3-point', 'EN=rb230_en.pdf|DE=rb230_de.pdf', 'rb230_en.pdf', 'RB230-3', 21, 2, '|2|', '|1|', 2, 2, 5, 90, 2, 1, 5, '177', NULL, 0, 3, -1, -1, 0),
('RBF24-SR', 1, 'EN=Retrofit rotary actuator 15 Nm with spring return, AC/DC 24 V, modulating', 'EN=rbf24_en.pdf|DE=rbf24_de.pdf', 'rbf24_en.pdf', 'RBF24-SR', 21, 3, '|4||5||7|', '|4|', 1, 1, 5, 90, 2, 2, 5, '133', NULL, 0, 2, -1, 0, 0);

INSERT INTO Jackshaft (ActuatorMfgPartnumber, Torque, ListPrice, AssemblyAllowed) VALUES
('DB20-SR', 354, 96, -1),
('DB40-3', 708, 118, -1);

INSERT INTO ActuatorDamperTorqueChart (ActuatorFamily, MinTorque, MaxTorque, ActiveDate, ActuatorSignalRange, Qty) VALUES
(1, 0, 44, '2020-01-01 00:00:00', NULL, 1),
(1, 44, 88, '2020-01-01 00:00:00', NULL, 1),
(2, 88, 177, '2020-01-01 00:00:00', NULL, 1),
(2, 177, 354, '2020-01-01 00:00:00', NULL, 1),
(2, 354, 708, '2020-01-01 00:00:00', '2|4', 2),
(3, 0, 88, '2020-01-01 00:00:00', NULL, 1),
(3, 88, 177, '2020-01-01 00:00:00', NULL, 2);

-- Retrofit of existing valves
INSERT INTO ValveRetrofit (ValveType, ValveCompany, ValveSeries, ValveBodyModel, ValveSize, CloseOffPsi, CloseOffPsiAfbx, ValveConfiguration, BodyType, FlowType, ActuatorSeries, ActuatorQty, Linkage, LinkageDescription, LinkageSeries, FailSafe, Region) VALUES
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 1, 150, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 1, 150, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 2, 120, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 2, 120, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 3, 90, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 3, 90, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 4, 60, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 4, 60, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 5, 45, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 5, 45, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 6, 30, NULL, '2-way normally open', 'Bronze, threaded', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Norvale\Ostrava Valves', 'NG200', 'NG-215', 6, 30, NULL, '3-way mixing', 'Bronze, threaded', 'Linear', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'None', 1),
('Globe Valve', 'Kestrel Controls', 'KG10', 'KG-10', 2, 200, NULL, '2-way normally closed', 'Cast iron, flanged', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'Spring return', 1),
('Globe Valve', 'Kestrel Controls', 'KG10', 'KG-10', 3, 150, NULL, '2-way normally closed', 'Cast iron, flanged', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'Spring return', 1),
('Globe Valve', 'Kestrel Controls', 'KG10', 'KG-10', 6, 75, NULL, '2-way normally closed', 'Cast iron, flanged', 'Equal percentage', 'RG', 1, 'ZLK-G1', 'Linkage kit for globe valves', 'ZLK', 'Spring return', 1),
('Butterfly Valve', 'Kestrel Controls\Ambrin', 'KB300', 'KB-300', 7, 150, NULL, '2-way', 'Lug', 'N/a', 'RB', 1, 'ZLK-B7', 'Mounting kit for KB-300 butterfly valves', 'ZLK', 'None', 1),
('Butterfly Valve', 'Kestrel Controls\Ambrin', 'KB300', 'KB-300', 8, 150, NULL, '2-way', 'Lug', 'N/a', 'RB', 1, 'ZLK-B8', 'Mounting kit for KB-300 butterfly valves', 'ZLK', 'None', 1),
('Butterfly Valve', 'Kestrel Controls\Ambrin', 'KB300', 'KB-300', 9, 100, NULL, '2-way', 'Lug', 'N/a', 'RB', 1, 'ZLK-B9', 'Mounting kit for KB-300 butterfly valves', 'ZLK', 'None', 1),
('Butterfly Valve', 'Kestrel Controls\Ambrin', 'KB300', 'KB-300', 10, 75, NULL, '2-way', 'Lug', 'N/a', 'RB', 2, 'ZLK-B10', 'Mounting kit for KB-300 butterfly valves', 'ZLK', 'None', 1);

-- Retrofit of existing damper actuators
INSERT INTO DamperRetrofit (Manufacture, Series, CompetitorModel, DalvirixSeries, FailSafe, PowerSupply, ControlSignal, Feedback, Torque, AuxilarySwitch, Runtime, IsFireAndSmoke, Region) VALUES
('Norvale', 'M100', 'NV-M105', 'DA', 'None', 'AC/DC 24 V', 'DC 0...10 V', 'DC 2...10 V', 44, 'None', '95', 0, 1),
('Norvale', 'M100', 'NV-M110S', 'DSR', 'Spring return', 'AC/DC 24 V', 'DC 0...10 V', 'DC 2...10 V', 88, '1 x SPDT', '90', 0, 1),
('Kestrel Controls/Ambrin', 'DA', 'KC-DA20', 'DB', 'None', 'AC 24 V', '3-point', 'None', 177, 'None', '150', 0, 1),
('Kestrel Controls', 'DA', 'KC-DA05-3', 'DA', 'None', 'AC 24 V', '3-point', 'None', 44, 'None', '90', 0, 1),
('Ambrin', 'FS', 'AM-FS10', 'DFS', 'Spring return', 'AC 230 V', 'Open/close', 'End switches', 88, '2 x SPDT', '60', -1, 1);

INSERT INTO DamperRetrofitToDalvirixActuators (CompetitorModel, DalvirixActuatorMfgPartNumber, RecommendOrder, Comments) VALUES
('NV-M105', 'DA05-SR', 1, NULL),
('NV-M105', 'DA10-SR', 2, 'Higher torque reserve'),
('NV-M110S', 'DSR10-SR', 1, NULL),
('NV-M110S', 'DE10-SR', 2, 'Electronic fail-safe instead of spring return'),
('KC-DA20', 'DB20-SR', 1, 'Set the control signal to 3-point'),
('KC-DA20', 'DB40-3', 2, NULL),
('KC-DA05-3', 'DA05-3', 1, NULL),
('AM-FS10', 'DFS10-F', 1, 'Fire and smoke dampers need an approved actuator');

-- Competitor products and their replacements
INSERT INTO RetrofitCompetitorProducts (MfgPartNumber, RetrofitManufacturer, RetrofitType, RetrofitNominalVoltage, RetrofitTorqueForce, RetrofitStroke, RetrofitSafetyFunction, RetrofitControlType, RetrofitControlType2, RetrofitRunningTime, RetrofitIntegratedSwitch, Region) VALUES
('NV-LR24', 2, 2, 2, 1, 1, 1, 3, 2, 3, 1, 2),
('NV-LR230', 2, 2, 3, 1, 1, 1, 2, 1, 3, 1, 2),
('NV-SF24', 2, 1, 2, 2, 1, 2, 3, 2, 2, 2, 2),
('KC-VL500', 3, 2, 2, 5, 3, 1, 3, 3, 4, 1, 2),
('AM-RA10', 4, 1, 1, 2, 1, 1, 2, 1, 3, 1, 2);

INSERT INTO RetrofitReplacementProducts (MfgPartNumber, RetrofitNominalVoltage, RetrofitTorqueForce, RetrofitStroke, RetrofitSafetyFunction, RetrofitControlType, RetrofitControlType2, RetrofitRunningTime, RetrofitIntegratedSwitch, RetrofitDatasheet, RetrofitNote, RetrofitNoteEN, RetrofitNoteDE, RetrofitAccessoryList, RetrofitFormFitAdapter, RetrofitReducer) VALUES
('AR24-SR', 2, 1, 1, 1, 3, 3, 3, 1, 'EN=ar24_en.pdf|DE=ar24_de.pdf', NULL, 'Check the shaft diameter of the valve.', NULL, 'ZFA-1;ZRD-1', NULL, NULL),
('AR230-3', 3, 1, 1, 1, 2, 1, 3, 1, 'EN=ar230_en.pdf|DE=ar230_de.pdf', NULL, NULL, NULL, NULL, 'ZFA-1', NULL),
('DSR10-SR', 2, 2, 1, 2, 3, 3, 3, 2, 'EN=dsr10_en.pdf|DE=dsr10_de.pdf', NULL, NULL, NULL, NULL, NULL, NULL),
('DE10-SR', 2, 2, 1, 3, 3, 3, 2, 1, 'EN=de10_en.pdf|DE=de10_de.pdf', NULL, 'Electronic fail-safe instead of a spring.', NULL, NULL, NULL, NULL),
('LV24-SR', 2, 5, 3, 1, 3, 3, 4, 1, 'EN=lv24_en.pdf|DE=lv24_de.pdf', NULL, 'Mount with the linkage kit.', NULL, 'ZLK-G1', NULL, NULL),
('DA10-SR', 2, 2, 1, 1, 3, 3, 3, 2, 'EN=da10_en.pdf|DE=da10_de.pdf', NULL, NULL, NULL, NULL, NULL, 'ZRD-1'),
('DSR10-F', 4, 2, 1, 2, 1, 1, 2, 3, 'EN=dsr10_en.pdf|DE=dsr10_de.pdf', NULL, NULL, NULL, NULL, NULL, NULL);

INSERT INTO RetrofitRelationships (PartNumberReplacement, PartNumberCompetitor) VALUES
('AR24-SR', 'NV-LR24'),
('AR230-3', 'NV-LR230'),
('DSR10-SR', 'NV-SF24'),
('DE10-SR', 'NV-SF24'),
('LV24-SR', 'KC-VL500'),
('DA10-SR', 'AM-RA10'),
('DSR10-F', 'AM-RA10');
