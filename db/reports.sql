-- Report functions of the lake database (loaded by setup.sh after schema.sql): the function the
-- HVOD report calls, and the database reports the map reports wrap by name, registered in
-- st_report with their parameters so the Reports list offers them. A list parameter's value is
-- its chosen codes joined with '|'; an empty one selects all.

-- Hypolimnetic temperature (analyte_type 1) and dissolved oxygen in mg/L (2) of the chosen
-- stations, per year from the start of summer (sos_month, sos_day) to the year's last
-- hypolimnetic oxygen result. A result is hypolimnetic below the thermo_hypo depth of its
-- station's measure datum of the same day. hvod_rate turns the slope of oxygen against days
-- (mg/L per day) into the depletion rate: -1, so falling oxygen gives a positive rate.
CREATE FUNCTION hvod_basic_results(p_facility_id integer, p_sys_loc_code text, p_location_groups text,
    p_start_date timestamp, p_end_date timestamp, p_sos_month integer, p_sos_day integer)
RETURNS TABLE (sys_loc_code varchar, analysis_year integer, analysis_start timestamp, analysis_end timestamp,
    analyte_type integer, result_value double precision, result_unit varchar, result_date timestamp,
    hvod_rate double precision, hvod_unit varchar)
LANGUAGE sql STABLE AS $$
    WITH hypo AS (
        SELECT br.sys_loc_code, a.analyte_type, CAST(br.result_value AS double precision) AS result_value,
               br.result_unit, br.result_date, year(br.result_date) AS analysis_year,
               make_timestamp(year(br.result_date), p_sos_month, p_sos_day, 0, 0, 0) AS analysis_start
        FROM dt_basic_result br
        INNER JOIN rt_analyte a ON a.cas_rn = br.cas_rn
        INNER JOIN dt_measure_datum m ON m.facility_id = br.facility_id AND m.sys_loc_code = br.sys_loc_code
            AND CAST(m.start_date AS date) = CAST(br.result_date AS date)
        WHERE br.facility_id = p_facility_id AND a.analyte_type IN (1, 2)
          AND isnumeric(CAST(br.result_value AS text)) = 1 AND COALESCE(br.reportable_yn, 'Y') = 'Y'
          AND br.depth > m.thermo_hypo AND br.result_date BETWEEN p_start_date AND p_end_date
          AND ((COALESCE(p_sys_loc_code, '') = '' AND COALESCE(p_location_groups, '') = '')
               OR br.sys_loc_code = ANY (string_to_array(p_sys_loc_code, '|'))
               OR br.sys_loc_code IN (SELECT gm.member_code FROM rt_group_member gm WHERE gm.member_type = 'sys_loc_code'
                                      AND gm.group_code = ANY (string_to_array(p_location_groups, '|'))))
    ), ends AS (
        SELECT analysis_year, MAX(result_date) AS analysis_end FROM hypo
        WHERE analyte_type = 2 AND result_date >= analysis_start GROUP BY analysis_year
    )
    SELECT h.sys_loc_code, h.analysis_year, h.analysis_start, e.analysis_end, h.analyte_type, h.result_value,
           h.result_unit, h.result_date, CAST(-1 AS double precision), CAST('mg/L/day' AS varchar)
    FROM hypo h INNER JOIN ends e ON e.analysis_year = h.analysis_year
    WHERE h.result_date BETWEEN h.analysis_start AND e.analysis_end
    ORDER BY h.result_date
$$;

-- Reportable numeric results of the chosen stations and analytes that have a primary
-- latitude/longitude, with the depth they were taken at.
CREATE FUNCTION basic_results(p_facility_id integer, p_sys_loc_code text, p_cas_rn text,
    p_start_date timestamp, p_end_date timestamp)
RETURNS TABLE (facility_id integer, sys_loc_code varchar, cas_rn varchar, result_date timestamp, depth double precision,
    report_result_value double precision, report_result_unit varchar, latitude double precision, longitude double precision)
LANGUAGE sql STABLE AS $$
    SELECT br.facility_id, br.sys_loc_code, br.cas_rn, br.result_date, CAST(br.depth AS double precision),
           CAST(br.result_value AS double precision), br.result_unit, c.y_coord, c.x_coord
    FROM dt_basic_result br
    INNER JOIN dt_coordinate c ON c.facility_id = br.facility_id AND c.sys_loc_code = br.sys_loc_code
        AND c.identifier = 'PRIMARY' AND c.coord_type_code LIKE '%LAT%LONG%'
    WHERE br.facility_id = p_facility_id AND isnumeric(CAST(br.result_value AS text)) = 1
      AND COALESCE(br.reportable_yn, 'Y') = 'Y' AND br.result_date BETWEEN p_start_date AND p_end_date
      AND (COALESCE(p_sys_loc_code, '') = '' OR br.sys_loc_code = ANY (string_to_array(p_sys_loc_code, '|')))
      AND (COALESCE(p_cas_rn, '') = '' OR br.cas_rn = ANY (string_to_array(p_cas_rn, '|')))
    ORDER BY br.result_date, br.depth
$$;

-- The same results with the layer of each (from the measure datum of its station and day, as
-- the Lake Results report places them) and the depth as start_depth.
CREATE FUNCTION lake_analysis(p_facility_id integer, p_sys_loc_code text, p_cas_rn text,
    p_start_date timestamp, p_end_date timestamp)
RETURNS TABLE (facility_id integer, sys_loc_code varchar, cas_rn varchar, result_date timestamp, start_depth double precision,
    layer varchar, report_result_value double precision, report_result_unit varchar, latitude double precision, longitude double precision)
LANGUAGE sql STABLE AS $$
    SELECT b.facility_id, b.sys_loc_code, b.cas_rn, b.result_date, b.depth,
           CAST(CASE WHEN b.depth < m.epi_thermo THEN 'Epilimnion' WHEN b.depth BETWEEN m.epi_thermo AND m.thermo_hypo THEN 'Thermocline'
                     WHEN b.depth > m.thermo_hypo THEN 'Hypolimnion' END AS varchar),
           b.report_result_value, b.report_result_unit, b.latitude, b.longitude
    FROM basic_results(p_facility_id, p_sys_loc_code, p_cas_rn, p_start_date, p_end_date) b
    LEFT OUTER JOIN dt_measure_datum m ON m.facility_id = b.facility_id AND m.sys_loc_code = b.sys_loc_code
        AND CAST(m.start_date AS date) = CAST(b.result_date AS date)
$$;

-- Numeric location parameters of the chosen codes (or the members of the chosen param_code
-- groups), averaged per station and code over each hour, day, week or month (p_rollup), at the
-- station's primary latitude/longitude.
CREATE FUNCTION location_parameters_rollup(p_facility_id integer, p_param_groups text, p_param_codes text,
    p_start_date timestamp, p_end_date timestamp, p_rollup text)
RETURNS TABLE (facility_id integer, sys_loc_code varchar, param_code varchar, measurement_date timestamp,
    param_value double precision, param_unit varchar, latitude double precision, longitude double precision)
LANGUAGE sql STABLE AS $$
    SELECT lp.facility_id, lp.sys_loc_code, lp.param_code, date_trunc(COALESCE(p_rollup, 'day'), lp.measurement_date),
           AVG(CAST(lp.param_value AS double precision)), MIN(lp.param_unit), MIN(c.y_coord), MIN(c.x_coord)
    FROM dt_location_parameter lp
    INNER JOIN dt_coordinate c ON c.facility_id = lp.facility_id AND c.sys_loc_code = lp.sys_loc_code
        AND c.identifier = 'PRIMARY' AND c.coord_type_code LIKE '%LAT%LONG%'
    WHERE lp.facility_id = p_facility_id AND isnumeric(CAST(lp.param_value AS text)) = 1
      AND lp.measurement_date BETWEEN p_start_date AND p_end_date
      AND ((COALESCE(p_param_codes, '') = '' AND COALESCE(p_param_groups, '') = '')
           OR lp.param_code = ANY (string_to_array(p_param_codes, '|'))
           OR lp.param_code IN (SELECT gm.member_code FROM rt_group_member gm WHERE gm.member_type = 'param_code'
                                AND gm.group_code = ANY (string_to_array(p_param_groups, '|'))))
    GROUP BY lp.facility_id, lp.sys_loc_code, lp.param_code, date_trunc(COALESCE(p_rollup, 'day'), lp.measurement_date)
    ORDER BY 4
$$;

INSERT INTO st_report (report_id, report_name, report_type, assembly_name, object_name, display_name) VALUES
    (1, 'basic_results', 'func', NULL, NULL, 'Basic Results'),
    (2, 'lake_analysis', 'func', NULL, NULL, 'Lake Analysis'),
    (3, 'location_parameters_rollup', 'func', NULL, NULL, 'Location Parameters Rollup'),
    (4, 'BasicResultsIsopleth', 'class', 'SyreRa.Reports.Library.taldara', 'SyreRa.Reports.Library._taldara.BasicResultsIsopleth', 'Google Earth: Basic Result Isopleth'),
    (5, 'LakeAnalysisIsopleth', 'class', 'SyreRa.Reports.Library.taldara', 'SyreRa.Reports.Library._taldara.LakeAnalysisIsopleth', 'Google Earth: Lake Analysis Isopleth'),
    (6, 'LocationParametersTimeSeries', 'class', 'SyreRa.Reports.Library.taldara', 'SyreRa.Reports.Library._taldara.LocationParametersTimeSeries', 'Google Earth: Location Parameter Time Series');

-- In the order of the function's arguments. A default starting with '$' is a query for it.
INSERT INTO st_report_parameter (report_id, param_order, param_name, param_type, caption, description, default_value, list_source)
SELECT r.report_id, p.param_order, p.param_name, p.param_type, p.caption, p.description, p.default_value, p.list_source
FROM (VALUES (1), (2)) AS r (report_id), (VALUES
    (1, '@facility_id', 'hidden', 'facility_id', '', '', NULL),
    (2, '@sys_loc_code', 'list', 'Station (Location)\Individual(s):', 'Select one or more stations.', '',
        'SELECT sys_loc_code, loc_name FROM dt_location WHERE facility_id = @facility_id ORDER BY loc_name'),
    (3, '@cas_rn', 'list', 'Result\Analyte:', 'Select one or more analytes.', '',
        'SELECT DISTINCT br.cas_rn, COALESCE(a.chemical_name, br.cas_rn) AS analyte_name FROM dt_basic_result br LEFT OUTER JOIN rt_analyte a ON a.cas_rn = br.cas_rn WHERE br.facility_id = @facility_id ORDER BY 2'),
    (4, '@start_date', 'date', 'Date Range\Start:', '', '$SELECT COALESCE(MIN(result_date), getdate()) FROM dt_basic_result WHERE facility_id = @facility_id', NULL),
    (5, '@end_date', 'date', 'Date Range\End:', '', '$SELECT COALESCE(MAX(result_date), getdate()) FROM dt_basic_result WHERE facility_id = @facility_id', NULL)
) AS p (param_order, param_name, param_type, caption, description, default_value, list_source);

INSERT INTO st_report_parameter (report_id, param_order, param_name, param_type, caption, description, default_value, list_source) VALUES
    (3, 1, '@facility_id', 'hidden', 'facility_id', '', '', NULL),
    (3, 2, '@param_groups', 'list', 'Parameter\Group(s):', 'Select one or more parameter groups.', '',
        'SELECT group_code FROM rt_group WHERE group_type = ''param_code'' AND (facility_id = @facility_id OR facility_id IS NULL)'),
    (3, 3, '@param_codes', 'list', 'Parameter\Individual(s):', 'Select one or more parameters.', '',
        'SELECT param_code, COALESCE(param_desc, param_code) FROM rt_location_param_type ORDER BY 2'),
    (3, 4, '@start_date', 'date', 'Date Range\Start:', '', '$SELECT COALESCE(MIN(measurement_date), getdate()) FROM dt_location_parameter WHERE facility_id = @facility_id', NULL),
    (3, 5, '@end_date', 'date', 'Date Range\End:', '', '$SELECT COALESCE(MAX(measurement_date), getdate()) FROM dt_location_parameter WHERE facility_id = @facility_id', NULL),
    (3, 6, '@rollup', 'list', 'Rollup:', 'Average the values over each hour, day, week or month.', 'day', '!Rollup!hour|day|week|month');
