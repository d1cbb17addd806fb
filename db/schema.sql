-- Schema of the lake database on PostgreSQL: the tables and columns the program uses (the typed
-- dataset of 001, the SQL of the parts and stand-ins) and the SQL Server functions that SQL calls.
-- Report functions and views live in reports.sql, which setup.sh loads after this file.

CREATE TABLE dt_facility (
    facility_id integer PRIMARY KEY,
    facility_code varchar(20), prp_agency varchar(30), data_provider varchar(20),
    facility_type varchar(20), program_code varchar(20), facility_name varchar(60),
    address_1 varchar(40), address_2 varchar(40), city varchar(30), county varchar(30),
    state varchar(10), country varchar(30), postal_code varchar(10), coord_type_code varchar(20),
    phone_number varchar(30), alt_phone_number varchar(30), fax_number varchar(30),
    email_address varchar(100), remark varchar(255), client varchar(40), identifier varchar(20),
    sys_region_code varchar(20), project_manager varchar(50), start_date timestamp, ebatch integer,
    coord_unit varchar(15), elev_unit varchar(15),
    x_min real, x_max real, y_min real, y_max real, z_min real, z_max real,
    start_of_summer varchar(5)
);

CREATE TABLE dt_location (
    facility_id integer NOT NULL REFERENCES dt_facility (facility_id),
    sys_loc_code varchar(20) NOT NULL,
    loc_name varchar(40), data_provider varchar(20), subfacility_code varchar(20),
    loc_desc varchar(255), loc_type varchar(20), loc_purpose varchar(20), loc_type_2 varchar(20),
    loc_major_basin varchar(20), within_facility_yn varchar(1), loc_county_code varchar(20),
    loc_district_code varchar(20), loc_state_code varchar(10), loc_minor_basin varchar(20),
    custom_field_1 varchar(255), stream_code varchar(20), custom_field_2 varchar(255),
    stream_mile real, custom_field_3 varchar(255), custom_field_4 varchar(255),
    phase_code varchar(20), custom_field_5 varchar(255), remark_1 varchar(255), bore_id varchar(20),
    remark_2 varchar(255), start_date timestamp, end_date timestamp, drilling_method varchar(40),
    geologist varchar(50), sampling_method varchar(40), drawing_checker varchar(50),
    drawing_check_date timestamp, drawing_editor varchar(50), drawing_edit_date timestamp,
    driller varchar(50), units varchar(15), depth_to_bedrock real, log_date timestamp,
    total_depth real, bearing varchar(20), approved varchar(20), plunge varchar(20),
    drilling_subcontractor varchar(50), engineer_subcontractor varchar(50), engineer varchar(50),
    estab_company_code varchar(20), excav_company_code varchar(20), inspector varchar(50),
    inspect_subcontractor varchar(50), ebatch integer, map_code varchar(20),
    PRIMARY KEY (facility_id, sys_loc_code)
);

CREATE TABLE dt_coordinate (
    facility_id integer NOT NULL,
    sys_loc_code varchar(20) NOT NULL,
    coord_type_code varchar(20) NOT NULL,
    identifier varchar(20) NOT NULL,
    x_coord double precision, y_coord double precision,
    PRIMARY KEY (facility_id, sys_loc_code, coord_type_code, identifier),
    FOREIGN KEY (facility_id, sys_loc_code) REFERENCES dt_location (facility_id, sys_loc_code)
);

CREATE TABLE dt_measure_datum (
    facility_id integer NOT NULL,
    sys_loc_code varchar(20) NOT NULL,
    start_date timestamp NOT NULL,
    datum_value real, datum_unit varchar(15), step_or_linear varchar(10), datum_desc varchar(255),
    ebatch integer, datum_collect_method_code varchar(20), total_depth real, station_depth real,
    secchi_depth real, epi_thermo real, thermo_hypo real, isothermal_yn varchar(1),
    PRIMARY KEY (facility_id, sys_loc_code, start_date),
    FOREIGN KEY (facility_id, sys_loc_code) REFERENCES dt_location (facility_id, sys_loc_code)
);

CREATE TABLE dt_location_parameter (
    facility_id integer NOT NULL,
    sys_loc_code varchar(20) NOT NULL,
    param_code varchar(20) NOT NULL,
    measurement_date timestamp NOT NULL,
    param_value varchar(255), measurement_method varchar(20), param_unit varchar(15),
    ebatch integer, remark varchar(255), task_code varchar(20),
    PRIMARY KEY (facility_id, sys_loc_code, param_code, measurement_date),
    FOREIGN KEY (facility_id, sys_loc_code) REFERENCES dt_location (facility_id, sys_loc_code)
);

CREATE TABLE dt_sample (
    facility_id integer NOT NULL REFERENCES dt_facility (facility_id),
    sample_id integer NOT NULL,
    sys_sample_code varchar(40), sample_name varchar(40), data_provider varchar(20),
    sample_class varchar(10), sys_loc_code varchar(20), start_depth real, sample_source varchar(10),
    depth_unit varchar(15), end_depth real, sample_desc varchar(255), sample_date timestamp,
    remark varchar(255), custom_field_1 varchar(255), custom_field_2 varchar(255),
    custom_field_3 varchar(255), custom_field_4 varchar(255), custom_field_5 varchar(255),
    ebatch integer,
    PRIMARY KEY (facility_id, sample_id)
);

CREATE TABLE dt_basic_result (
    facility_id integer NOT NULL,
    sys_loc_code varchar(20) NOT NULL,
    cas_rn varchar(15) NOT NULL,
    depth numeric NOT NULL,
    result_date timestamp NOT NULL,
    result_value varchar(20), result_unit varchar(15),
    custom_field_1 varchar(255), custom_field_2 varchar(255), custom_field_3 varchar(255),
    source varchar(20), source_method varchar(20), custom_field_4 varchar(255),
    source_extent varchar(20), custom_field_5 varchar(255), ebatch integer, end_depth real,
    sys_sample_code varchar(40), reportable_yn varchar(1), depth_unit varchar(15),
    PRIMARY KEY (facility_id, sys_loc_code, cas_rn, depth, result_date),
    FOREIGN KEY (facility_id, sys_loc_code) REFERENCES dt_location (facility_id, sys_loc_code)
);

CREATE TABLE rt_analyte (
    cas_rn varchar(15) PRIMARY KEY,
    chemical_name varchar(75), sort_order integer, analyte_type integer, status_flag varchar(1),
    organic_yn varchar(1), anl_short_name varchar(30), ebatch integer
);

CREATE TABLE rt_analyte_detail (
    cas_rn varchar(15) PRIMARY KEY REFERENCES rt_analyte (cas_rn),
    specific_gravity real, formula_weight integer, acidic_yn varchar(1), status_flag varchar(1),
    standard_unit varchar(15), ebatch integer, intercept real, coefficient real,
    user_var varchar(20), equivalent_weight real
);

CREATE TABLE rt_location_param_type (
    param_code varchar(20) PRIMARY KEY,
    param_desc varchar(255), status_flag varchar(1), ebatch integer, user_var varchar(20),
    standard_unit varchar(15)
);

CREATE TABLE rt_unit (
    unit_code varchar(15) PRIMARY KEY,
    unit_desc varchar(60), unit_type varchar(20), status_flag varchar(1),
    esri_xy integer, esri_z integer, ebatch integer
);

-- value in unit_to = value in unit_from * multiply_by + add_to
CREATE TABLE rt_unit_conversion_factor (
    unit_from varchar(15) NOT NULL,
    unit_to varchar(15) NOT NULL,
    multiply_by double precision NOT NULL DEFAULT 1,
    add_to double precision NOT NULL DEFAULT 0,
    status_flag varchar(1),
    PRIMARY KEY (unit_from, unit_to)
);

CREATE TABLE rt_mth_anl_group (
    method_analyte_group_code varchar(20) PRIMARY KEY,
    method_analyte_group_desc varchar(255), method_analyte_group_owner varchar(50),
    method_analyte_group_date timestamp, short_name varchar(20), method_yn varchar(1),
    status_flag varchar(1), ebatch integer, facility_id integer, group_type varchar(20)
);

CREATE TABLE rt_mth_anl_group_member (
    method_analyte_group_code varchar(20) NOT NULL REFERENCES rt_mth_anl_group (method_analyte_group_code),
    cas_rn varchar(15) NOT NULL,
    display_order smallint, analytic_method varchar(20), total_or_dissolved varchar(1),
    matrix varchar(10), report_order smallint, default_detect_limit varchar(20),
    default_units varchar(15), default_qualifier varchar(10), reporting_detect_limit varchar(20),
    reporting_units varchar(15), status_flag varchar(1), ebatch integer, chemical_name varchar(75),
    PRIMARY KEY (method_analyte_group_code, cas_rn)
);

CREATE TABLE rt_group (
    group_code varchar(20) PRIMARY KEY,
    group_type varchar(20), group_desc varchar(255), status_flag varchar(1), facility_id integer
);

CREATE TABLE rt_group_member (
    group_code varchar(20) NOT NULL REFERENCES rt_group (group_code),
    member_type varchar(20) NOT NULL,
    member_code varchar(40) NOT NULL,
    facility_id integer, status_flag varchar(1),
    PRIMARY KEY (group_code, member_type, member_code)
);

CREATE TABLE st_report (
    report_id integer PRIMARY KEY,
    report_name varchar(100) NOT NULL, report_type varchar(20), assembly_name varchar(255),
    object_name varchar(255), display_name varchar(255)
);

CREATE TABLE st_report_parameter (
    report_id integer NOT NULL REFERENCES st_report (report_id),
    param_name varchar(50) NOT NULL,
    param_order integer, param_type varchar(20), caption varchar(255), description varchar(255),
    default_value varchar(255), list_source text,
    PRIMARY KEY (report_id, param_name)
);

CREATE TABLE st_user_report (
    user_report_id integer PRIMARY KEY,
    report_id integer NOT NULL REFERENCES st_report (report_id),
    name varchar(100)
);

CREATE TABLE st_user_report_parameter (
    user_report_id integer NOT NULL REFERENCES st_user_report (user_report_id),
    param_name varchar(50) NOT NULL,
    param_value text,
    PRIMARY KEY (user_report_id, param_name)
);

-- SQL Server functions the given SQL calls.
CREATE FUNCTION getdate() RETURNS timestamp LANGUAGE sql STABLE AS $$ SELECT localtimestamp $$;

CREATE FUNCTION year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT extract(year FROM $1)::integer $$;

CREATE FUNCTION isnumeric(text) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT CASE WHEN $1 ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$' THEN 1 ELSE 0 END $$;

CREATE FUNCTION isnumeric(anyelement) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT isnumeric($1::text) $$;
