-- Lake results for the report tests, on top of db/seed.sql: facility 1 with stations S1 and S2,
-- two summers of hypolimnetic temperature and oxygen, nutrients and chlorophyll, Secchi depths and
-- location parameters (air temperature in 2019, in two units); an analyte group and a station group
-- without results; facility 2 with no start of summer.
INSERT INTO dt_facility (facility_id, facility_code, facility_name, start_of_summer) VALUES (1, 'LAKE1', 'Test Lake', '06/01'), (2, 'LAKE2', 'Second Lake', NULL);
INSERT INTO dt_location (facility_id, sys_loc_code, loc_name) VALUES (1, 'S1', 'Station 1'), (1, 'S2', 'Station 2');
INSERT INTO dt_coordinate (facility_id, sys_loc_code, coord_type_code, identifier, x_coord, y_coord) VALUES
    (1, 'S1', 'LAT LONG', 'PRIMARY', -93.5, 45.1), (1, 'S2', 'LAT LONG', 'PRIMARY', -93.4, 45.2);
INSERT INTO dt_measure_datum (facility_id, sys_loc_code, start_date, secchi_depth, epi_thermo, thermo_hypo) VALUES
    (1, 'S1', '2020-06-01', 4, 3, 6), (1, 'S1', '2020-07-01', 2, 3, 6), (1, 'S1', '2020-08-01', 3, 3, 6),
    (1, 'S1', '2021-06-01', 2, 3, 6), (1, 'S1', '2021-07-01', 2, 3, 6), (1, 'S2', '2021-07-01', 1, 2, 4);
INSERT INTO dt_basic_result (facility_id, sys_loc_code, cas_rn, depth, result_date, result_value, result_unit, reportable_yn) VALUES
    (1, 'S1', 'DO', 8, '2020-06-01', '9', 'mg/L', 'Y'), (1, 'S1', 'DO', 8, '2020-07-01', '7.5', 'mg/L', 'Y'),
    (1, 'S1', 'DO', 8, '2020-08-01', '6', 'mg/L', 'Y'), (1, 'S1', 'TEMP', 8, '2020-06-01', '8', 'deg C', 'Y'),
    (1, 'S1', 'TEMP', 8, '2020-07-01', '8', 'deg C', 'Y'), (1, 'S1', 'DO', 8, '2021-06-01', '10', 'mg/L', 'Y'),
    (1, 'S1', 'DO', 8, '2021-07-01', '8.8', 'mg/L', 'Y'), (1, 'S1', 'TEMP', 8, '2021-06-01', '10', 'deg C', 'Y'),
    (1, 'S1', 'DO', 1, '2020-06-01', '10', 'mg/L', 'Y'), (1, 'S1', 'TEMP', 1, '2020-06-01', '20', 'deg C', 'Y'),
    (1, 'S1', 'TEMP', 1, '2020-07-01', '22', 'deg C', 'Y'), (1, 'S1', 'CHLA', 1, '2020-07-01', '10', 'ug/L', 'Y'),
    (1, 'S1', 'TP', 1, '2020-07-01', '0.03', 'mg/L', 'Y'), (1, 'S1', 'TN', 1, '2020-07-01', '500', 'ug/L', 'Y'),
    (1, 'S2', 'CHLA', 1, '2021-07-01', '40', 'ug/L', 'Y'), (1, 'S2', 'TP', 1, '2021-07-01', '100', 'ug/L', 'Y');
INSERT INTO dt_location_parameter (facility_id, sys_loc_code, param_code, measurement_date, param_value, param_unit) VALUES
    (1, 'S1', 'WSE', '2020-06-01 08:00', '300.5', 'm'), (1, 'S1', 'WSE', '2020-06-01 16:00', '300.7', 'm'),
    (1, 'S1', 'WSE', '2020-07-01', '300.2', 'm');
INSERT INTO dt_location_parameter (facility_id, sys_loc_code, param_code, measurement_date, param_value, param_unit) VALUES
    (1, 'S1', 'AIR_TEMP', '2019-07-01', '20', 'deg C'), (1, 'S1', 'AIR_TEMP', '2019-07-02', '70', 'deg F');
INSERT INTO rt_mth_anl_group (method_analyte_group_code, status_flag) VALUES ('METALS', 'A');
INSERT INTO rt_mth_anl_group_member (method_analyte_group_code, cas_rn, status_flag) VALUES ('METALS', 'FE', 'A');
INSERT INTO rt_group (group_code, group_type, status_flag, facility_id) VALUES ('INLET', 'sys_loc_code', 'A', 1);
INSERT INTO rt_group_member (group_code, member_type, member_code, facility_id, status_flag) VALUES ('INLET', 'sys_loc_code', 'S3', 1, 'A');
