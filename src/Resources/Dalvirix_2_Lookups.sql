-- Enumerations and ScheduleColumns.

-- Lookup values (code -> text). Display texts are the fallback; TextTranslations
-- may override them with <PropertyName>-<Value>-DisplayText / -ShortText.
INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyStyle', 1, 'PI characterised control valve', 'EU,AP'),
('ValveBodyStyle', 2, 'Characterised control valve', 'EU,AP'),
('ValveBodyStyle', 3, 'High temperature control valve', 'EU,AP'),
('ValveBodyStyle', 7, 'Control valve', 'EU,AP'),
('ValveBodyStyle', 8, 'Zone valve', 'EU,AP'),
('ValveBodyStyle', 9, 'Globe control valve', 'EU,AP'),
('ValveBodyStyle', 10, 'Butterfly valve', 'EU,AP'),
('ValveBodyStyle', 11, 'Electronic PI valve', 'EU,AP'),
('ValveBodyStyle', 12, 'Ball valve, flanged', 'EU,AP'),
('ValveBodyStyle', 13, 'Steam valve', 'EU,AP'),
('ValveBodyStyle', 14, 'Fan coil valve', 'EU,AP'),
('ValveBodyStyle', 15, 'Energy valve', 'EU,AP'),
('ValveBodyStyle', 16, 'Quick-set control valve', 'EU,AP'),
('ValveBodyStyle', 17, 'PI quick-set control valve', 'EU,AP'),
('ValveBodyStyle', 18, 'PI 6-way control valve', 'EU,AP'),
('ValveBodyStyle', 19, '6-way characterised control valve', 'EU,AP'),
('ValveBodyStyle', 20, 'PI linear valve', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValvePattern', 1, '2-way', 'EU,AP'),
('ValvePattern', 5, '3-way', 'EU,AP'),
('ValvePattern', 6, '3-way T-bore', 'EU,AP'),
('ValvePattern', 7, '3-way L-bore', 'EU,AP'),
('ValvePattern', 8, '6-way', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveConnection', 1, 'Internal thread', 'EU,AP'),
('ValveConnection', 2, 'External thread', 'EU,AP'),
('ValveConnection', 3, 'Flange', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyTrim', 1, 'Brass / stainless steel', 'EU,AP'),
('ValveBodyTrim', 2, 'Stainless steel', 'EU,AP'),
('ValveBodyTrim', 3, 'Nickel-plated brass', 'EU,AP'),
('ValveBodyTrim', 4, 'Cast iron / stainless steel', 'EU,AP'),
('ValveBodyTrim', 5, 'Ductile iron / EPDM', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyRating', 1, 'PN 16', 'EU,AP'),
('ValveBodyRating', 2, 'PN 25', 'EU,AP'),
('ValveBodyRating', 3, 'PN 40', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyRatingEu', 1, 'PN 6', 'EU,AP'),
('ValveBodyRatingEu', 2, 'PN 16', 'EU,AP'),
('ValveBodyRatingEu', 3, 'PN 25', 'EU,AP'),
('ValveBodyRatingEu', 4, 'PN 40', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyRatingPs', 1, '1000 kPa', 'EU,AP'),
('ValveBodyRatingPs', 2, '1600 kPa', 'EU,AP'),
('ValveBodyRatingPs', 3, '2500 kPa', 'EU,AP'),
('ValveBodyRatingPs', 4, '4000 kPa', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyRatingPn', 1, 'PN 6', 'EU,AP'),
('ValveBodyRatingPn', 2, 'PN 10', 'EU,AP'),
('ValveBodyRatingPn', 3, 'PN 16', 'EU,AP'),
('ValveBodyRatingPn', 4, 'PN 25', 'EU,AP'),
('ValveBodyRatingPn', 5, 'PN 40', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodyRatingPnFlags', 1, 'PN 6', 'EU,AP'),
('ValveBodyRatingPnFlags', 2, 'PN 10', 'EU,AP'),
('ValveBodyRatingPnFlags', 3, 'PN 16', 'EU,AP'),
('ValveBodyRatingPnFlags', 4, 'PN 25', 'EU,AP'),
('ValveBodyRatingPnFlags', 5, 'PN 40', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn, EuAltImportText) VALUES
('ValveBodySize', 101, '10', 'EU,AP', 'DN10|DN 10'),
('ValveBodySize', 102, '15', 'EU,AP', 'DN15|DN 15'),
('ValveBodySize', 103, '20', 'EU,AP', 'DN20|DN 20'),
('ValveBodySize', 104, '25', 'EU,AP', 'DN25|DN 25'),
('ValveBodySize', 105, '32', 'EU,AP', 'DN32|DN 32'),
('ValveBodySize', 106, '40', 'EU,AP', 'DN40|DN 40'),
('ValveBodySize', 107, '50', 'EU,AP', 'DN50|DN 50'),
('ValveBodySize', 108, '65', 'EU,AP', 'DN65|DN 65'),
('ValveBodySize', 109, '80', 'EU,AP', 'DN80|DN 80'),
('ValveBodySize', 110, '100', 'EU,AP', 'DN100|DN 100'),
('ValveBodySize', 111, '125', 'EU,AP', 'DN125|DN 125'),
('ValveBodySize', 112, '150', 'EU,AP', 'DN150|DN 150'),
('ValveBodySize', 113, '200', 'EU,AP', 'DN200|DN 200');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveBodySizeMetric', 101, 'DN 10', 'EU,AP'),
('ValveBodySizeMetric', 102, 'DN 15', 'EU,AP'),
('ValveBodySizeMetric', 103, 'DN 20', 'EU,AP'),
('ValveBodySizeMetric', 104, 'DN 25', 'EU,AP'),
('ValveBodySizeMetric', 105, 'DN 32', 'EU,AP'),
('ValveBodySizeMetric', 106, 'DN 40', 'EU,AP'),
('ValveBodySizeMetric', 107, 'DN 50', 'EU,AP'),
('ValveBodySizeMetric', 108, 'DN 65', 'EU,AP'),
('ValveBodySizeMetric', 109, 'DN 80', 'EU,AP'),
('ValveBodySizeMetric', 110, 'DN 100', 'EU,AP'),
('ValveBodySizeMetric', 111, 'DN 125', 'EU,AP'),
('ValveBodySizeMetric', 112, 'DN 150', 'EU,AP'),
('ValveBodySizeMetric', 113, 'DN 200', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveMaxTemp', 1, '90 °C', 'EU,AP'),
('ValveMaxTemp', 2, '120 °C', 'EU,AP'),
('ValveMaxTemp', 3, '150 °C', 'EU,AP'),
('ValveMaxTemp', 4, '180 °C', 'EU,AP'),
('ValveMaxTemp', 5, '220 °C', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveMaxTempMetric', 1, '90 °C', 'EU,AP'),
('ValveMaxTempMetric', 2, '120 °C', 'EU,AP'),
('ValveMaxTempMetric', 3, '150 °C', 'EU,AP'),
('ValveMaxTempMetric', 4, '180 °C', 'EU,AP'),
('ValveMaxTempMetric', 5, '220 °C', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveOperatingModeFlags', 1, 'Mixing', 'EU,AP'),
('ValveOperatingModeFlags', 2, 'Diverting', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValvePressureIndependentFlags', 2, 'Pressure independent', 'EU,AP'),
('ValvePressureIndependentFlags', 3, 'Control', 'EU,AP'),
('ValvePressureIndependentFlags', 4, 'Shut-off', 'EU,AP'),
('ValvePressureIndependentFlags', 5, 'Change-over', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveLeakage', 1, 'Air-bubble tight', 'EU,AP'),
('ValveLeakage', 2, 'Max. 0.01 % of Kvs', 'EU,AP'),
('ValveLeakage', 3, 'Max. 0.05 % of Kvs', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorValveCloseOff', 1, '0 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 2, '100 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 3, '200 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 4, '350 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 5, '600 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 6, '1000 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 7, '1400 kPa', 'EU,AP'),
('ActuatorValveCloseOff', 8, '1600 kPa', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorValveCloseOffDiverting', 1, '0 kPa', 'EU,AP'),
('ActuatorValveCloseOffDiverting', 2, '100 kPa', 'EU,AP'),
('ActuatorValveCloseOffDiverting', 3, '200 kPa', 'EU,AP'),
('ActuatorValveCloseOffDiverting', 4, '350 kPa', 'EU,AP'),
('ActuatorValveCloseOffDiverting', 5, '600 kPa', 'EU,AP'),
('ActuatorValveCloseOffDiverting', 6, '1000 kPa', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorAuxSwitches', 1, 'None', 'EU,AP'),
('ActuatorAuxSwitches', 2, '1 x SPDT', 'EU,AP'),
('ActuatorAuxSwitches', 3, '2 x SPDT', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorSignal', 1, 'Open/close', 'EU,AP'),
('ActuatorSignal', 2, '3-point', 'EU,AP'),
('ActuatorSignal', 3, 'Modulating', 'EU,AP'),
('ActuatorSignal', 4, 'Communicative', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorSignalRange', 1, 'Open/close', 'EU,AP'),
('ActuatorSignalRange', 2, '3-point', 'EU,AP'),
('ActuatorSignalRange', 4, 'DC 0...10 V', 'EU,AP'),
('ActuatorSignalRange', 5, 'DC 2...10 V', 'EU,AP'),
('ActuatorSignalRange', 6, 'DC 0.5...10 V', 'EU,AP'),
('ActuatorSignalRange', 7, 'DC 0...10 V, adjustable', 'EU,AP'),
('ActuatorSignalRange', 8, '4...20 mA', 'EU,AP'),
('ActuatorSignalRange', 16, 'Bus (MP)', 'EU,AP'),
('ActuatorSignalRange', 110, 'Open/close, AC 100...240 V', 'EU,AP'),
('ActuatorSignalRange', 150, 'DC 2...10 V, flow-linear', 'EU,AP'),
('ActuatorSignalRange', 200, 'DC 2...10 V, sequence', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorNemaRating', 1, 'IP40', 'EU,AP'),
('ActuatorNemaRating', 3, 'IP54', 'EU,AP'),
('ActuatorNemaRating', 5, 'IP66', 'EU,AP'),
('ActuatorNemaRating', 7, 'IP66/IP67', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorPowerSourceFlags', 1, 'AC 230 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 2, 'AC 120 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 3, 'AC 24 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 4, 'AC/DC 24 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 5, 'DC 24 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 6, 'AC 100...240 V', 'EU,AP'),
('ActuatorPowerSourceFlags', 7, 'AC 24...240 V / DC 24...125 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorPowerSupplyType', 1, '24 V', 'EU,AP'),
('ActuatorPowerSupplyType', 2, '230 V', 'EU,AP'),
('ActuatorPowerSupplyType', 3, '24...240 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorRunningTime', 15, '15 s', 'EU,AP'),
('ActuatorRunningTime', 35, '35 s', 'EU,AP'),
('ActuatorRunningTime', 60, '60 s', 'EU,AP'),
('ActuatorRunningTime', 90, '90 s', 'EU,AP'),
('ActuatorRunningTime', 150, '150 s', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorFailSafePositionFlags', 1, 'None', 'EU,AP'),
('ActuatorFailSafePositionFlags', 2, 'Closed (NC)', 'EU,AP'),
('ActuatorFailSafePositionFlags', 3, 'Open (NO)', 'EU,AP'),
('ActuatorFailSafePositionFlags', 4, 'Adjustable', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorConnection', 1, 'Cable 1 m', 'EU,AP'),
('ActuatorConnection', 2, 'Terminals', 'EU,AP'),
('ActuatorConnection', 3, 'Plug-in connector', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorProductLine', 1, 'DA', 'EU,AP'),
('ActuatorProductLine', 2, 'DB', 'EU,AP'),
('ActuatorProductLine', 3, 'DSR', 'EU,AP'),
('ActuatorProductLine', 4, 'DL', 'EU,AP'),
('ActuatorProductLine', 5, 'DFS', 'EU,AP'),
('ActuatorProductLine', 10, 'AR', 'EU,AP'),
('ActuatorProductLine', 11, 'BR', 'EU,AP'),
('ActuatorProductLine', 12, 'CR', 'EU,AP'),
('ActuatorProductLine', 13, 'LV', 'EU,AP'),
('ActuatorProductLine', 14, 'MV', 'EU,AP'),
('ActuatorProductLine', 15, 'PQ', 'EU,AP'),
('ActuatorProductLine', 16, 'EP', 'EU,AP'),
('ActuatorProductLine', 17, 'SW', 'EU,AP'),
('ActuatorProductLine', 18, 'ZA', 'EU,AP'),
('ActuatorProductLine', 19, 'EV', 'EU,AP'),
('ActuatorProductLine', 20, 'RG', 'EU,AP'),
('ActuatorProductLine', 21, 'RB', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorDamperPreselect', 1, 'Electronic fail-safe', 'EU,AP'),
('ActuatorDamperPreselect', 2, 'Spring return', 'EU,AP'),
('ActuatorDamperPreselect', 3, 'Non-spring return', 'EU,AP'),
('ActuatorDamperPreselect', 4, 'Linear', 'EU,AP'),
('ActuatorDamperPreselect', 5, 'Fire and smoke', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorPositionFeedback', 1, 'None', 'EU,AP'),
('ActuatorPositionFeedback', 2, 'DC 2...10 V', 'EU,AP'),
('ActuatorPositionFeedback', 3, 'Potentiometer 1 kOhm', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorRotationStroke', 1, '100 mm', 'EU,AP'),
('ActuatorRotationStroke', 2, '200 mm', 'EU,AP'),
('ActuatorRotationStroke', 3, '300 mm', 'EU,AP'),
('ActuatorRotationStroke', 5, '95°', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ActuatorRunTime', 1, 'Under 35 s', 'EU,AP'),
('ActuatorRunTime', 2, '35...95 s', 'EU,AP'),
('ActuatorRunTime', 3, 'Over 95 s', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitPreselect', 1, 'Damper actuator retrofit', 'EU,AP'),
('RetrofitPreselect', 2, 'Valve actuator retrofit', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveRetrofitSize', 1, '1/2"', 'EU,AP'),
('ValveRetrofitSize', 2, '3/4"', 'EU,AP'),
('ValveRetrofitSize', 3, '1"', 'EU,AP'),
('ValveRetrofitSize', 4, '1 1/4"', 'EU,AP'),
('ValveRetrofitSize', 5, '1 1/2"', 'EU,AP'),
('ValveRetrofitSize', 6, '2"', 'EU,AP'),
('ValveRetrofitSize', 7, '2 1/2"', 'EU,AP'),
('ValveRetrofitSize', 8, '3"', 'EU,AP'),
('ValveRetrofitSize', 9, '4"', 'EU,AP'),
('ValveRetrofitSize', 10, '6"', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('ValveRetrofitSizeMetric', 1, 'DN 15', 'EU,AP'),
('ValveRetrofitSizeMetric', 2, 'DN 20', 'EU,AP'),
('ValveRetrofitSizeMetric', 3, 'DN 25', 'EU,AP'),
('ValveRetrofitSizeMetric', 4, 'DN 32', 'EU,AP'),
('ValveRetrofitSizeMetric', 5, 'DN 40', 'EU,AP'),
('ValveRetrofitSizeMetric', 6, 'DN 50', 'EU,AP'),
('ValveRetrofitSizeMetric', 7, 'DN 65', 'EU,AP'),
('ValveRetrofitSizeMetric', 8, 'DN 80', 'EU,AP'),
('ValveRetrofitSizeMetric', 9, 'DN 100', 'EU,AP'),
('ValveRetrofitSizeMetric', 10, 'DN 150', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitManufacturer', 1, 'Dalvirix', 'EU,AP'),
('RetrofitManufacturer', 2, 'Norvale', 'EU,AP'),
('RetrofitManufacturer', 3, 'Kestrel Controls', 'EU,AP'),
('RetrofitManufacturer', 4, 'Ambrin', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitNominalVoltage', 1, 'AC 24 V', 'EU,AP'),
('RetrofitNominalVoltage', 2, 'AC/DC 24 V', 'EU,AP'),
('RetrofitNominalVoltage', 3, 'AC 230 V', 'EU,AP'),
('RetrofitNominalVoltage', 4, 'AC 24...240 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitTorqueForce', 1, '5 Nm', 'EU,AP'),
('RetrofitTorqueForce', 2, '10 Nm', 'EU,AP'),
('RetrofitTorqueForce', 3, '20 Nm', 'EU,AP'),
('RetrofitTorqueForce', 4, '40 Nm', 'EU,AP'),
('RetrofitTorqueForce', 5, '500 N', 'EU,AP'),
('RetrofitTorqueForce', 6, '1000 N', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitStroke', 1, '90°', 'EU,AP'),
('RetrofitStroke', 2, '15 mm', 'EU,AP'),
('RetrofitStroke', 3, '20 mm', 'EU,AP'),
('RetrofitStroke', 4, '40 mm', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitSafetyFunction', 1, 'None', 'EU,AP'),
('RetrofitSafetyFunction', 2, 'Spring return', 'EU,AP'),
('RetrofitSafetyFunction', 3, 'Electronic fail-safe', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitControlType', 1, 'Open/close', 'EU,AP'),
('RetrofitControlType', 2, '3-point', 'EU,AP'),
('RetrofitControlType', 3, 'Modulating', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitControlType2', 1, 'None', 'EU,AP'),
('RetrofitControlType2', 2, 'DC 0...10 V', 'EU,AP'),
('RetrofitControlType2', 3, 'DC 2...10 V', 'EU,AP'),
('RetrofitControlType2', 4, '4...20 mA', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitRunningTime', 1, '15 s', 'EU,AP'),
('RetrofitRunningTime', 2, '35 s', 'EU,AP'),
('RetrofitRunningTime', 3, '90 s', 'EU,AP'),
('RetrofitRunningTime', 4, '150 s', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('RetrofitIntegratedSwitch', 1, 'No', 'EU,AP'),
('RetrofitIntegratedSwitch', 2, '1 x SPDT', 'EU,AP'),
('RetrofitIntegratedSwitch', 3, '2 x SPDT', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblySetupCode', 1, 'Standard', 'EU,AP'),
('AssemblySetupCode', 2, 'Inverted rotation', 'EU,AP'),
('AssemblySetupCode', 3, 'Normally open', 'EU,AP'),
('AssemblySetupCode', 4, 'Normally closed', 'EU,AP'),
('AssemblySetupCode', 5, 'Reduced Kvs', 'EU,AP'),
('AssemblySetupCode', 6, 'Custom setting', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyPowerSupplyType', 1, '24 V', 'EU,AP'),
('AssemblyPowerSupplyType', 2, '230 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyValveBodySize', 102, 'DN 15', 'EU,AP'),
('AssemblyValveBodySize', 103, 'DN 20', 'EU,AP'),
('AssemblyValveBodySize', 104, 'DN 25', 'EU,AP'),
('AssemblyValveBodySize', 105, 'DN 32', 'EU,AP'),
('AssemblyValveBodySize', 106, 'DN 40', 'EU,AP'),
('AssemblyValveBodySize', 107, 'DN 50', 'EU,AP'),
('AssemblyValveBodySize', 108, 'DN 65', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyValvePattern', 1, '2-way', 'EU,AP'),
('AssemblyValvePattern', 5, '3-way', 'EU,AP'),
('AssemblyValvePattern', 8, '6-way', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyActuatorSignalRange', 1, 'Open/close', 'EU,AP'),
('AssemblyActuatorSignalRange', 2, '3-point', 'EU,AP'),
('AssemblyActuatorSignalRange', 4, 'DC 0...10 V', 'EU,AP'),
('AssemblyActuatorSignalRange', 5, 'DC 2...10 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyActuatorAuxSwitches', 1, 'None', 'EU,AP'),
('AssemblyActuatorAuxSwitches', 2, '1 x SPDT', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyActuatorNemaRating', 3, 'IP54', 'EU,AP'),
('AssemblyActuatorNemaRating', 5, 'IP66', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('AssemblyActuatorFailSafe', 1, 'None', 'EU,AP'),
('AssemblyActuatorFailSafe', 2, 'Spring return', 'EU,AP'),
('AssemblyActuatorFailSafe', 3, 'Electronic fail-safe', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorPreselect', 1, 'Temperature', 'EU,AP'),
('SensorPreselect', 2, 'Humidity', 'EU,AP'),
('SensorPreselect', 3, 'Air quality', 'EU,AP'),
('SensorPreselect', 4, 'Pressure', 'EU,AP'),
('SensorPreselect', 5, 'Flow', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorMediumFlags', 1, 'Air', 'EU,AP'),
('SensorMediumFlags', 2, 'Water', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorApplicationFlags', 1, 'Duct', 'EU,AP'),
('SensorApplicationFlags', 2, 'Room', 'EU,AP'),
('SensorApplicationFlags', 3, 'Outdoor', 'EU,AP'),
('SensorApplicationFlags', 4, 'Immersion', 'EU,AP'),
('SensorApplicationFlags', 5, 'Pipe', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorMeasuredValueFlags', 1, 'Temperature', 'EU,AP'),
('SensorMeasuredValueFlags', 2, 'Relative humidity', 'EU,AP'),
('SensorMeasuredValueFlags', 3, 'CO2', 'EU,AP'),
('SensorMeasuredValueFlags', 4, 'Differential pressure', 'EU,AP'),
('SensorMeasuredValueFlags', 5, 'Pressure', 'EU,AP'),
('SensorMeasuredValueFlags', 6, 'Flow', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorOutputSignalFlags', 1, 'Pt1000', 'EU,AP'),
('SensorOutputSignalFlags', 2, 'NTC 10k', 'EU,AP'),
('SensorOutputSignalFlags', 3, 'DC 0...10 V', 'EU,AP'),
('SensorOutputSignalFlags', 4, '4...20 mA', 'EU,AP'),
('SensorOutputSignalFlags', 5, 'Bus (MP)', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorRelativeHumidityRangeFlags', 1, '0...100 % rH', 'EU,AP'),
('SensorRelativeHumidityRangeFlags', 2, '10...90 % rH', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorDisplayType', 1, 'None', 'EU,AP'),
('SensorDisplayType', 2, 'LCD', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorProbeLengthMetric', 1, '50 mm', 'EU,AP'),
('SensorProbeLengthMetric', 2, '100 mm', 'EU,AP'),
('SensorProbeLengthMetric', 3, '150 mm', 'EU,AP'),
('SensorProbeLengthMetric', 4, '200 mm', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorCO2Range', 1, '0...2000 ppm', 'EU,AP'),
('SensorCO2Range', 2, '0...5000 ppm', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorFlowRange', 1, '0.1...1.5 m³/h', 'EU,AP'),
('SensorFlowRange', 2, '0.3...5 m³/h', 'EU,AP'),
('SensorFlowRange', 3, '1...15 m³/h', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorValveSize', 102, 'DN 15', 'EU,AP'),
('SensorValveSize', 103, 'DN 20', 'EU,AP'),
('SensorValveSize', 104, 'DN 25', 'EU,AP'),
('SensorValveSize', 106, 'DN 40', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorPowerSupplyDC', 1, 'Passive', 'EU,AP'),
('SensorPowerSupplyDC', 2, 'DC 24 V', 'EU,AP'),
('SensorPowerSupplyDC', 3, 'AC/DC 24 V', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorNemaRating', 1, 'NEMA 1', 'EU,AP'),
('SensorNemaRating', 2, 'NEMA 4X', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorIECRating', 1, 'IP20', 'EU,AP'),
('SensorIECRating', 2, 'IP54', 'EU,AP'),
('SensorIECRating', 3, 'IP65', 'EU,AP'),
('SensorIECRating', 4, 'IP67', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorMountingType', 1, 'Wall', 'EU,AP'),
('SensorMountingType', 2, 'Duct', 'EU,AP'),
('SensorMountingType', 3, 'Pipe strap-on', 'EU,AP'),
('SensorMountingType', 4, 'Immersion well', 'EU,AP');

INSERT INTO Enumerations (PropertyName, Value, DefaultDisplayText, ExistsIn) VALUES
('SensorMountingTypeDuct', 1, 'Duct flange', 'EU,AP'),
('SensorMountingTypeDuct', 2, 'Duct clip', 'EU,AP');

-- Schedule grid columns. Datasource is the DataColumn name the schedule code reads
-- and writes; the EU/Default texts are the header fallback after TextTranslations.
INSERT INTO ScheduleColumns (ColumnId, EU, "Default", Datasource, Water, Steam, PressureIndependent, DamperActuator, Retrofit, Piping, Sensors, Technical, Ordering, AllowEdit, Hidden, FormatString, Region, DisplayOrder) VALUES
('schedulePos', 'Pos.', 'Pos.', 'Pos', -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, NULL, 'EU,AP', 10),
('scheduleQty', 'Qty', 'Qty', 'Qty', -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, NULL, 'EU,AP', 20),
('scheduleTag', 'Tag', 'Tag', 'Tag', -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, NULL, 'EU,AP', 30),
('scheduleLocation', 'Location', 'Location', 'Location', -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, NULL, 'EU,AP', 40),
('schedulePartNumber', 'Part number', 'Part number', 'RowMfgPartNumber', -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, 0, NULL, 'EU,AP', 50),
('scheduleAccessories', 'Accessories', 'Accessories', 'AccessoryMfgPartNumber', -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, 0, NULL, 'EU,AP', 60),
('scheduleAccessoryDescription', 'Description', 'Description', 'AccessoryDescription', 0, 0, 0, -1, -1, -1, 0, -1, -1, 0, 0, NULL, 'EU,AP', 70),
('scheduleValve', 'Valve', 'Valve', 'ValveMfgPartNumber', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 80),
('scheduleActuator', 'Actuator', 'Actuator', 'ActuatorMfgPartNumber', -1, -1, -1, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 90),
('scheduleValveType', 'Valve type', 'Valve type', 'ValveBodyStyleText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 100),
('schedulePattern', 'Pattern', 'Pattern', 'ValvePatternText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 110),
('scheduleBodySize', 'DN', 'DN', 'ValveBodySizeText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 120),
('scheduleBodyRatingPn', 'PN', 'PN', 'ValveBodyRatingPnText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 130),
('scheduleMaxTemp', 'Max. medium temperature', 'Max. medium temperature', 'ValveMaxTempText', -1, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 140),
('scheduleKvs', 'Kvs', 'Kvs', 'ValveCvRating', -1, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 150),
('scheduleKvs2', 'Kvs sequence 2', 'Kvs sequence 2', 'ValveCvRating60', -1, 0, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 160),
('scheduleKvFactory', 'Kv factory setting', 'Kv factory setting', 'ValveCvKvsFactory', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 170),
('scheduleNominalFlow', 'Nominal flow', 'Nominal flow', 'ValveFlow', 0, 0, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 180),
('scheduleFlowWater', 'Flow', 'Flow', 'Flow', -1, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 190),
('scheduleFlow2', 'Flow sequence 2', 'Flow sequence 2', 'FlowS2', -1, 0, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 200),
('scheduleRequiredFlow', 'Required flow', 'Required flow', 'RequiredFlow', 0, 0, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 210),
('scheduleDiffPressure', 'Differential pressure', 'Differential pressure', 'DifferentialPressure', -1, 0, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 220),
('scheduleDiffPressure2', 'Differential pressure sequence 2', 'Differential pressure sequence 2', 'DifferentialPressureS2', -1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, NULL, 'EU,AP', 230),
('scheduleInletPressure', 'Inlet pressure', 'Inlet pressure', 'InletPressure', 0, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 240),
('scheduleOutletPressure', 'Outlet pressure', 'Outlet pressure', 'OutletPressure', 0, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 250),
('scheduleRequiredKv', 'Required Kv', 'Required Kv', 'RequiredCvKvs', -1, -1, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 260),
('scheduleActualDiffPressure', 'Actual differential pressure', 'Actual differential pressure', 'ActualDifferentialPressure', -1, 0, 0, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 270),
('scheduleMinDpv', 'Min. differential pressure', 'Min. differential pressure', 'MinDpv', 0, 0, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 280),
('scheduleMaxDpv', 'Max. differential pressure', 'Max. differential pressure', 'MaxDpv', 0, 0, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 290),
('scheduleCloseOffPressure', 'Close-off pressure [kPa]', 'Close-off pressure [kPa]', 'ActuatorValveCloseOffText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 300),
('scheduleTorqueForce', 'Torque / force', 'Torque / force', 'ActuatorTorqueForce', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 310),
('scheduleControlSignal', 'Control signal', 'Control signal', 'ActuatorSignalRangeText', -1, -1, -1, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 320),
('schedulePowerSupply', 'Power supply', 'Power supply', 'ActuatorPowerSourceFlagsText', -1, -1, -1, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 330),
('scheduleRunningTime', 'Running time', 'Running time', 'ActuatorRunningTimeText', -1, -1, -1, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 340),
('scheduleSafetyPosition', 'Safety position', 'Safety position', 'ActuatorFailSafePositionFlagsText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 350),
('scheduleAuxSwitch', 'Auxiliary switch', 'Auxiliary switch', 'ActuatorAuxSwitchesText', -1, -1, -1, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 360),
('scheduleProtection', 'Protection class', 'Protection class', 'ActuatorNemaRatingText', -1, -1, -1, 0, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 370),
('scheduleDatasheet', 'Datasheet', 'Datasheet', 'AssemblyDatasheet', -1, -1, -1, 0, 0, 0, 0, -1, -1, 0, 0, NULL, 'EU,AP', 380),
('scheduleActuatorDatasheet', 'Datasheet', 'Datasheet', 'ActuatorDatasheet', 0, 0, 0, -1, -1, 0, 0, -1, -1, 0, 0, NULL, 'EU,AP', 390),
('scheduleTorque', 'Torque / force', 'Torque / force', 'ActuatorTorque', 0, 0, 0, -1, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 400),
('scheduleBundleQty', 'Actuators per damper', 'Actuators per damper', 'DamperBundleQty', 0, 0, 0, -1, 0, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 410),
('scheduleRetrofitType', 'Retrofit type', 'Retrofit type', 'RetrofitType', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 420),
('scheduleRetrofitManufacturer', 'Existing manufacturer', 'Existing manufacturer', 'RetrofitManufacturer', 0, 0, 0, 0, -1, 0, 0, -1, -1, 0, 0, NULL, 'EU,AP', 430),
('scheduleRetrofitModel', 'Existing model', 'Existing model', 'RetrofitModelNumber', 0, 0, 0, 0, -1, 0, 0, -1, -1, 0, 0, NULL, 'EU,AP', 440),
('scheduleRetrofitInfo', 'Existing actuator data', 'Existing actuator data', 'RetrofitCompetitorInfo', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 450),
('scheduleRetrofitValveType', 'Existing valve type', 'Existing valve type', 'RetrofitValveTypeText', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 460),
('scheduleRetrofitValveTypeKey', 'Existing valve type key', 'Existing valve type key', 'RetrofitValveType', 0, 0, 0, 0, -1, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 470),
('scheduleRetrofitValveSize', 'Existing valve size', 'Existing valve size', 'RetrofitValveSize', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 480),
('scheduleRetrofitValveSizeMetric', 'Existing valve DN', 'Existing valve DN', 'RetrofitValveSizeMetric', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 490),
('scheduleRetrofitValveSizeValue', 'Existing valve size code', 'Existing valve size code', 'RetrofitValveSizeValue', 0, 0, 0, 0, -1, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 500),
('scheduleRetrofitCloseOff', 'Existing close-off pressure', 'Existing close-off pressure', 'RetrofitValveCloseOff', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 510),
('scheduleRetrofitPattern', 'Existing valve configuration', 'Existing valve configuration', 'RetrofitValvePattern', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 520),
('scheduleRetrofitVoltage', 'Nominal voltage', 'Nominal voltage', 'RetrofitNominalVoltage', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 530),
('scheduleRetrofitTorque', 'Torque / force', 'Torque / force', 'RetrofitTorqueForce', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 540),
('scheduleRetrofitSafety', 'Safety function', 'Safety function', 'RetrofitSafetyFunction', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 550),
('scheduleRetrofitControl', 'Control type', 'Control type', 'RetrofitControlType', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 560),
('scheduleRetrofitControl2', 'Control signal', 'Control signal', 'RetrofitControlType2', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 570),
('scheduleRetrofitRunningTime', 'Running time', 'Running time', 'RetrofitRunningTime', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 580),
('scheduleRetrofitSwitch', 'Integrated switch', 'Integrated switch', 'RetrofitIntegratedSwitch', 0, 0, 0, 0, -1, 0, 0, -1, 0, 0, 0, NULL, 'EU,AP', 590),
('scheduleSensorApplication', 'Application', 'Application', 'SensorApplicationText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 600),
('scheduleSensorMeasuredValue', 'Measured value', 'Measured value', 'SensorMeasuredValueFlagsText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 610),
('scheduleSensorOutput', 'Output signal', 'Output signal', 'SensorOutputSignalFlagsText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 620),
('scheduleSensorDisplay', 'Display', 'Display', 'SensorDisplayTypeText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 630),
('scheduleSensorProbeLength', 'Probe length', 'Probe length', 'SensorProbeLengthMetricText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 640),
('scheduleSensorHumidityRange', 'Humidity range', 'Humidity range', 'SensorRelativeHumidityRangeFlagsText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 650),
('scheduleSensorCO2Range', 'CO2 range', 'CO2 range', 'SensorCO2RangeText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 660),
('scheduleSensorFlowRange', 'Flow range', 'Flow range', 'SensorFlowRangeText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 670),
('scheduleSensorValveSize', 'Valve size', 'Valve size', 'SensorValveSizeText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 680),
('scheduleSensorPowerSupply', 'Power supply', 'Power supply', 'SensorPowerSupplyDCText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 690),
('scheduleSensorNema', 'Protection class (NEMA)', 'Protection class (NEMA)', 'SensorNemaRatingText', 0, 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, NULL, 'EU,AP', 700),
('scheduleSensorIEC', 'Protection class', 'Protection class', 'SensorIECRatingText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 710),
('scheduleSensorMounting', 'Mounting', 'Mounting', 'SensorMountingTypeText', 0, 0, 0, 0, 0, 0, -1, -1, 0, 0, 0, NULL, 'EU,AP', 720),
('schedulePipingPackageType', 'Package type', 'Package type', 'PipingPackageType', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 730),
('schedulePipingBoxNumber', 'Box', 'Box', 'PipingBoxNumber', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 740),
('schedulePipingComponentType', 'Component', 'Component', 'PipingComponentType', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 750),
('schedulePipingComponentBodyEndFitting', 'Body end fitting', 'Body end fitting', 'PipingComponentBodyEndFitting', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 760),
('schedulePipingComponentTailEndFitting', 'Tail end fitting', 'Tail end fitting', 'PipingComponentTailEndFitting', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 770),
('schedulePipingComponentVenturiNumber', 'Venturi', 'Venturi', 'PipingComponentVenturiNumber', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 780),
('schedulePipingComponentPTPort', 'P/T port', 'P/T port', 'PipingComponentPTPort', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 790),
('schedulePipingExtensions', 'Extensions', 'Extensions', 'PipingExtensions', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 800),
('schedulePipingFlowRate', 'Flow', 'Flow', 'PipingFlowRate', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 810),
('schedulePipingPTPort', 'P/T ports', 'P/T ports', 'PipingPTPort', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 820),
('schedulePipingValvePartNumber', 'Valve', 'Valve', 'PipingValvePartNumber', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 830),
('schedulePipingValveLocation', 'Valve location', 'Valve location', 'PipingValveLocation', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 840),
('schedulePipingValveType', 'Valve type', 'Valve type', 'PipingValveType', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 850),
('schedulePipingCoilSize', 'Coil size', 'Coil size', 'PipingCoilSize', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 860),
('schedulePipingCoilSizeMetric', 'Coil size (metric)', 'Coil size (metric)', 'PipingCoilSizeMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 870),
('schedulePipingCoilSizeValue', 'Coil size code', 'Coil size code', 'PipingCoilSizeValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 880),
('schedulePipingRunoutPipeSize', 'Run-out pipe size', 'Run-out pipe size', 'PipingRunoutPipeSize', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 890),
('schedulePipingRunoutPipeSizeMetric', 'Run-out pipe size (metric)', 'Run-out pipe size (metric)', 'PipingRunoutPipeSizeMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 900),
('schedulePipingRunoutPipeSizeValue', 'Run-out pipe size code', 'Run-out pipe size code', 'PipingRunoutPipeSizeValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 910),
('schedulePipingComponentBodyEndSize', 'Body end size', 'Body end size', 'PipingComponentBodyEndSize', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 920),
('schedulePipingComponentBodyEndSizeMetric', 'Body end size (metric)', 'Body end size (metric)', 'PipingComponentBodyEndSizeMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 930),
('schedulePipingComponentBodyEndSizeValue', 'Body end size code', 'Body end size code', 'PipingComponentBodyEndSizeValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 940),
('schedulePipingComponentTailEndSize', 'Tail end size', 'Tail end size', 'PipingComponentTailEndSize', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 950),
('schedulePipingComponentTailEndSizeMetric', 'Tail end size (metric)', 'Tail end size (metric)', 'PipingComponentTailEndSizeMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 960),
('schedulePipingComponentTailEndSizeValue', 'Tail end size code', 'Tail end size code', 'PipingComponentTailEndSizeValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 970),
('schedulePipingComponentHoseSize', 'Hose size', 'Hose size', 'PipingComponentHoseSize', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 980),
('schedulePipingComponentHoseSizeMetric', 'Hose size (metric)', 'Hose size (metric)', 'PipingComponentHoseSizeMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 990),
('schedulePipingComponentHoseSizeValue', 'Hose size code', 'Hose size code', 'PipingComponentHoseSizeValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1000),
('schedulePipeLength', 'Pipe length', 'Pipe length', 'PipeLength', 0, 0, 0, 0, 0, -1, 0, -1, 0, 0, 0, NULL, 'EU,AP', 1010),
('schedulePipeLengthMetric', 'Pipe length (metric)', 'Pipe length (metric)', 'PipeLengthMetric', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1020),
('schedulePipeLengthValue', 'Pipe length code', 'Pipe length code', 'PipeLengthValue', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1030),
('schedulePipingLinkedTable', 'Linked schedule', 'Linked schedule', 'PipingPackagedLinkedTableName', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1040),
('schedulePipingLinkedAssembly', 'Linked line', 'Linked line', 'PipingPackagedLinkedAssemblyId', 0, 0, 0, 0, 0, -1, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1050),
('scheduleNote', 'Note', 'Note', 'Note', -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, 0, NULL, 'EU,AP', 1060),
('scheduleListPrice', 'List price', 'List price', 'ListPrice', -1, -1, -1, -1, -1, -1, -1, 0, -1, 0, 0, 'N2', 'EU,AP', 1070),
('scheduleNetPrice', 'Net price', 'Net price', 'NetPrice', -1, -1, -1, -1, -1, -1, -1, 0, -1, 0, 0, 'N2', 'EU,AP', 1080),
('scheduleExtendedPrice', 'Extended price', 'Extended price', 'ExtendedPrice', -1, -1, -1, -1, -1, -1, -1, 0, -1, 0, 0, 'N2', 'EU,AP', 1090),
('scheduleSetupCode', 'Setup code', 'Setup code', 'SetupCode', -1, -1, -1, 0, 0, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1100),
('schedulePCode', 'Program code', 'Program code', 'PCode', -1, -1, -1, -1, -1, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1110),
('schedulePCodeDescription', 'Program code description', 'Program code description', 'PCodeDescription', -1, -1, -1, -1, -1, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1120),
('schedulePipeSize', 'Pipe size', 'Pipe size', 'PipeSize', -1, -1, -1, 0, 0, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1130),
('schedulePipingPackage', 'Piping package', 'Piping package', 'PipingPackage', -1, 0, -1, 0, 0, 0, 0, 0, 0, 0, -1, NULL, 'EU,AP', 1140);
