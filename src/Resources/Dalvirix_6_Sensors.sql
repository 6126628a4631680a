-- Sensors and their accessories; energy valve setup codes.

-- Sensors (Region 2). Code columns decode through Enumerations of the same name.
INSERT INTO Sensors (MfgPartNumber, Region, SensorPreselect, SensorMediumFlags, SensorApplicationFlags, SensorMeasuredValueFlags, SensorOutputSignalFlags, SensorRelativeHumidityRangeFlags, SensorDisplayType, SensorProbeLengthMetric, SensorCO2Range, SensorFlowRange, SensorValveSize, SensorPowerSupplyDC, SensorNemaRating, SensorIECRating, SensorMountingType, SensorMountingTypeDuct, SensorDescription, SensorDatasheet, SensorTempMeasuringRangeData, SensorPressureMeasuringRangeData) VALUES
('TD-100', 2, 1, '|1|', '|1|', '|1|', '|1|', NULL, 1, 2, NULL, NULL, NULL, 1, 1, 3, 2, 1, 'EN=Duct temperature sensor, Pt1000, probe 100 mm', 'EN=td_en.pdf|DE=td_de.pdf', NULL, NULL),
('TD-200-A', 2, 1, '|1|', '|1|', '|1|', '|3||4|', NULL, 1, 4, NULL, NULL, NULL, 2, 1, 3, 2, 1, 'EN=Duct temperature sensor, active DC 0...10 V / 4...20 mA, probe 200 mm', 'EN=td_en.pdf|DE=td_de.pdf', 'Setting,Measuring range,Measuring range (metric),Factory setting;1,-58...+122 °F,-50...+50 °C,No;2,-4...+122 °F,-20...+50 °C,Yes;3,32...+122 °F,0...+50 °C,No;4,32...+212 °F,0...+100 °C,No;5,32...+320 °F,0...+160 °C,No', NULL),
('TR-10', 2, 1, '|1|', '|2|', '|1|', '|2|', NULL, 1, NULL, NULL, NULL, NULL, 1, 1, 1, 1, NULL, 'EN=Room temperature sensor, NTC 10k', 'EN=tr_en.pdf|DE=tr_de.pdf', NULL, NULL),
('TO-10', 2, 1, '|1|', '|3|', '|1|', '|1|', NULL, 1, NULL, NULL, NULL, NULL, 1, 2, 3, 1, NULL, 'EN=Outdoor temperature sensor, Pt1000', 'EN=to_en.pdf|DE=to_de.pdf', NULL, NULL),
('TI-100', 2, 1, '|2|', '|4|', '|1|', '|1||3|', NULL, 1, 2, NULL, NULL, NULL, 2, 2, 4, 4, NULL, 'EN=Immersion temperature sensor, probe 100 mm', 'EN=ti_en.pdf|DE=ti_de.pdf', 'Setting,Measuring range,Measuring range (metric),Factory setting;1,32...+212 °F,0...+100 °C,Yes;2,32...+320 °F,0...+160 °C,No;3,-4...+248 °F,-20...+120 °C,No', NULL),
('TS-P1', 2, 1, '|2|', '|5|', '|1|', '|1|', NULL, 1, NULL, NULL, NULL, NULL, 1, 2, 3, 3, NULL, 'EN=Pipe strap-on temperature sensor, Pt1000', 'EN=ts_en.pdf|DE=ts_de.pdf', NULL, NULL),
('HD-20', 2, 2, '|1|', '|1|', '|1||2|', '|3|', '|1|', 1, 3, NULL, NULL, NULL, 2, 1, 3, 2, 1, 'EN=Duct humidity and temperature sensor, DC 0...10 V', 'EN=hd_en.pdf|DE=hd_de.pdf', 'Setting,Measuring range,Measuring range (metric),Factory setting;1,-58...+122 °F,-50...+50 °C,No;2,-4...+122 °F,-20...+50 °C,Yes;3,32...+122 °F,0...+50 °C,No;4,32...+212 °F,0...+100 °C,No;5,32...+320 °F,0...+160 °C,No', NULL),
('HR-20', 2, 2, '|1|', '|2|', '|1||2|', '|3|', '|2|', 2, NULL, NULL, NULL, NULL, 2, 1, 1, 1, NULL, 'EN=Room humidity and temperature sensor with display, DC 0...10 V', 'EN=hr_en.pdf|DE=hr_de.pdf', 'Setting,Measuring range,Measuring range (metric),Factory setting;1,-58...+122 °F,-50...+50 °C,No;2,-4...+122 °F,-20...+50 °C,Yes;3,32...+122 °F,0...+50 °C,No;4,32...+212 °F,0...+100 °C,No;5,32...+320 °F,0...+160 °C,No', NULL),
('QR-30', 2, 3, '|1|', '|2|', '|1||3|', '|3||5|', NULL, 2, NULL, 1, NULL, NULL, 3, 1, 1, 1, NULL, 'EN=Room CO2 and temperature sensor with display', 'EN=qr_en.pdf|DE=qr_de.pdf', NULL, NULL),
('QD-30', 2, 3, '|1|', '|1|', '|3|', '|3||4|', NULL, 1, 3, 2, NULL, NULL, 3, 1, 3, 2, 2, 'EN=Duct CO2 sensor, DC 0...10 V / 4...20 mA', 'EN=qd_en.pdf|DE=qd_de.pdf', NULL, NULL),
('PD-50', 2, 4, '|1|', '|1|', '|4|', '|3||4|', NULL, 2, NULL, NULL, NULL, NULL, 3, 1, 3, 1, 2, 'EN=Differential pressure sensor for air, with display', 'EN=pd_en.pdf|DE=pd_de.pdf', NULL, 'Setting,Measuring range,Measuring range (metric),Factory setting;1,0...0.4 in WC,0...100 Pa,No;2,0...1 in WC,0...250 Pa,No;3,0...2 in WC,0...500 Pa,Yes;4,0...4 in WC,0...1000 Pa,No;5,0...10 in WC,0...2500 Pa,No'),
('PW-16', 2, 4, '|2|', '|5|', '|5|', '|3||4|', NULL, 1, NULL, NULL, NULL, NULL, 2, 2, 4, 3, NULL, 'EN=Pressure sensor for water, 0...16 bar', 'EN=pw_en.pdf|DE=pw_de.pdf', NULL, 'Setting,Measuring range,Measuring range (metric),Factory setting;1,0...15 psi,0...1 bar,No;2,0...60 psi,0...4 bar,No;3,0...145 psi,0...10 bar,Yes;4,0...232 psi,0...16 bar,No'),
('FW-20', 2, 5, '|2|', '|5|', '|1||6|', '|3||5|', NULL, 1, NULL, NULL, 2, 103, 2, 2, 4, 3, NULL, 'EN=Flow sensor for water, DN 20, with temperature', 'EN=fw_en.pdf|DE=fw_de.pdf', NULL, NULL),
('FW-40', 2, 5, '|2|', '|5|', '|1||6|', '|3||5|', NULL, 1, NULL, NULL, 3, 106, 2, 2, 4, 3, NULL, 'EN=Flow sensor for water, DN 40, with temperature', 'EN=fw_en.pdf|DE=fw_de.pdf', NULL, NULL);

INSERT INTO SensorToAccessories (SensorMfgPartNumber, AccessoryMfgPartNumber, AccessoryOptional, AccessoryRecommended) VALUES
('TD-100', 'ZMF-1', 'Yes', ''),
('TD-200-A', 'ZMF-1', 'Yes', ''),
('TD-200-A', 'ZCB-1', '', 'Yes'),
('TO-10', 'ZSS-1', '', 'Yes'),
('TI-100', 'ZIW-100', 'Yes', ''),
('HD-20', 'ZMF-1', 'Yes', ''),
('HD-20', 'ZCB-1', '', 'Yes'),
('QD-30', 'ZMF-1', 'Yes', '');

-- Energy valve setup (frmEvSetup)
INSERT INTO EVFlowCode (SizeCode, GPM, Code) VALUES
(102, 2.4, 'A'),
(102, 4.8, 'B'),
(104, 9.5, 'C'),
(104, 15, 'D'),
(107, 40, 'E'),
(107, 66, 'F');

INSERT INTO EVInstallPosition (Code, Description) VALUES
('R', 'Return'),
('S', 'Supply'),
('Z', 'Not specified');

INSERT INTO EVDeltaTManager (Code, Description) VALUES
('0', 'Off'),
('1', 'Delta T manager on');

INSERT INTO EVDeltaTSetpoint (Code, Description) VALUES
('05', '5 K'),
('10', '10 K'),
('15', '15 K');

INSERT INTO EVSetup (FailSafe, Code, Description) VALUES
(0, '1', 'Flow control'),
(0, '2', 'Flow control with energy monitoring'),
(-1, '5', 'Flow control, fail-safe closed'),
(-1, '6', 'Flow control with energy monitoring, fail-safe closed');

INSERT INTO EVSignal (Code, Description) VALUES
('1', 'DC 0...10 V'),
('2', 'DC 2...10 V'),
('3', 'Bus (MP)');
