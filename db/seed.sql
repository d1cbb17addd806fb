-- Reference values a new lake database starts with: units and their conversions, the analytes
-- of the profile and sample groups, and the location parameter types.
INSERT INTO rt_unit (unit_code, unit_desc, unit_type, status_flag) VALUES
 ('m', 'meter', 'length', 'A'), ('ft', 'foot', 'length', 'A'),
 ('mg/L', 'milligram per liter', 'concentration', 'A'), ('ug/L', 'microgram per liter', 'concentration', 'A'),
 ('deg C', 'degree Celsius', 'temperature', 'A'), ('deg F', 'degree Fahrenheit', 'temperature', 'A'),
 ('%', 'percent', 'ratio', 'A'), ('uS/cm', 'microsiemens per centimeter', 'conductance', 'A'),
 ('pH units', 'pH units', 'ph', 'A');

INSERT INTO rt_unit_conversion_factor (unit_from, unit_to, multiply_by, add_to, status_flag) VALUES
 ('ft', 'm', 0.3048, 0, 'A'),
 ('ug/L', 'mg/L', 0.001, 0, 'A'),
 ('deg F', 'deg C', 0.5555555555555556, -17.77777777777778, 'A');

-- analyte_type: 1 temperature, 2 dissolved oxygen (mg/L), 3 dissolved oxygen (% saturation),
-- 4 chlorophyll a, 5 total phosphorus, 6 total nitrogen
INSERT INTO rt_analyte (cas_rn, chemical_name, analyte_type, status_flag) VALUES
 ('TEMP', 'Temperature', 1, 'A'), ('DO', 'Dissolved Oxygen', 2, 'A'),
 ('DO_SAT', 'Dissolved Oxygen Saturation', 3, 'A'), ('CHLA', 'Chlorophyll a', 4, 'A'),
 ('TP', 'Total Phosphorus', 5, 'A'), ('TN', 'Total Nitrogen', 6, 'A'),
 ('PH', 'pH', NULL, 'A'), ('COND', 'Specific Conductance', NULL, 'A');

INSERT INTO rt_analyte_detail (cas_rn, standard_unit, status_flag) VALUES
 ('TEMP', 'deg C', 'A'), ('DO', 'mg/L', 'A'), ('DO_SAT', '%', 'A'), ('CHLA', 'ug/L', 'A'),
 ('TP', 'mg/L', 'A'), ('TN', 'mg/L', 'A'), ('PH', 'pH units', 'A'), ('COND', 'uS/cm', 'A');

INSERT INTO rt_mth_anl_group (method_analyte_group_code, method_analyte_group_desc, status_flag) VALUES
 ('PROFILE', 'Profile variables', 'A'), ('SAMPLE', 'Sample variables', 'A');

INSERT INTO rt_mth_anl_group_member (method_analyte_group_code, cas_rn, display_order, default_units, status_flag) VALUES
 ('PROFILE', 'TEMP', 1, 'deg C', 'A'), ('PROFILE', 'DO', 2, 'mg/L', 'A'), ('PROFILE', 'DO_SAT', 3, '%', 'A'),
 ('PROFILE', 'PH', 4, 'pH units', 'A'), ('PROFILE', 'COND', 5, 'uS/cm', 'A'),
 ('SAMPLE', 'CHLA', 1, 'ug/L', 'A'), ('SAMPLE', 'TP', 2, 'mg/L', 'A'), ('SAMPLE', 'TN', 3, 'mg/L', 'A');

INSERT INTO rt_location_param_type (param_code, param_desc, status_flag, standard_unit) VALUES
 ('WSE', 'Water Surface Elevation', 'A', 'm'), ('AIR_TEMP', 'Air Temperature', 'A', 'deg C');
