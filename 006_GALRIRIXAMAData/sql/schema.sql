-- PostgreSQL schema for 006 (GALRIRIX.AMA.Data): the tables and the Creditor view the
-- DAO and DataSet SQL uses, the Access functions that SQL calls, and the system rows
-- whose ids the code names. Loaded by setup-db.sh into the database galririx.

-- Access functions the SQL calls on PostgreSQL.
CREATE FUNCTION iif(boolean, anycompatible, anycompatible) RETURNS anycompatible
  LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN $1 THEN $2 ELSE $3 END $$;
CREATE FUNCTION isnumeric(text) RETURNS boolean
  LANGUAGE sql IMMUTABLE AS $$ SELECT $1 ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$' $$;
CREATE FUNCTION clng(text) RETURNS bigint
  LANGUAGE sql IMMUTABLE AS $$ SELECT round(trim($1)::numeric)::bigint $$;
CREATE FUNCTION dateadd(text, integer, timestamp) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS $$ SELECT $3 + $2 * CASE lower($1) WHEN 'yyyy' THEN interval '1 year'
    WHEN 'q' THEN interval '3 months' WHEN 'm' THEN interval '1 month' WHEN 'ww' THEN interval '1 week'
    WHEN 'h' THEN interval '1 hour' WHEN 'n' THEN interval '1 minute' WHEN 's' THEN interval '1 second'
    ELSE interval '1 day' END $$;

-- An Access Yes/No column holds no Null: a Null written to it is stored as No. The code reads
-- such columns without null checks, so every table with boolean columns gets this trigger.
CREATE FUNCTION access_yes_no() RETURNS trigger LANGUAGE plpgsql AS $$
DECLARE
  j jsonb := to_jsonb(NEW);
  k text;
BEGIN
  FOR k IN SELECT attname FROM pg_attribute
           WHERE attrelid = TG_RELID AND atttypid = 'boolean'::regtype AND attnum > 0 AND NOT attisdropped LOOP
    IF j -> k = 'null'::jsonb THEN j := jsonb_set(j, ARRAY[k], 'false'); END IF;
  END LOOP;
  NEW := jsonb_populate_record(NEW, j);
  RETURN NEW;
END $$;

CREATE TABLE acap_statement (
  manproc_id uuid
);

CREATE TABLE account (
  account_group integer,
  account_id uuid,
  account_name varchar(100),
  author uuid,
  inreport boolean DEFAULT false,
  is_main boolean DEFAULT false,
  is_show_in_accounting_summary boolean DEFAULT false,
  manproc_id uuid,
  notes varchar(255)
);

CREATE TABLE accountcategory (
  category_id uuid,
  category_name varchar(255),
  category_type varchar(1)
);

CREATE TABLE accounttransaction (
  account_id uuid,
  amount numeric(19,4),
  author uuid,
  category varchar(255),
  cur_claim_id uuid,
  date_created timestamp,
  debtor_debt_id uuid,
  deptor_account_id uuid,
  docdate date,
  docnum varchar(255),
  doctype varchar(255),
  fedresurs_message_num bigint,
  has_pinned_file boolean DEFAULT false,
  income_is_confirmed boolean DEFAULT false,
  is_debt_exact boolean DEFAULT false,
  is_outcome_on_procedure boolean DEFAULT false,
  merge_id uuid,
  notes text,
  outcome_is_confirmed boolean DEFAULT false,
  payer varchar(255),
  payer_inn varchar(12),
  payment_basing varchar(255),
  payment_date date,
  sale_debtor_debt_id uuid,
  sale_item_id uuid,
  show_in_report boolean DEFAULT false,
  subcategory varchar(255),
  transaction_date date,
  transaction_id uuid,
  transaction_type integer
);

CREATE TABLE actiondocument (
  action_id uuid,
  custom boolean DEFAULT false,
  document_id uuid,
  procedure_id uuid
);

CREATE TABLE actionlist (
  action_id uuid,
  custom boolean DEFAULT false,
  deadline smallint,
  deadline_desc text,
  description text,
  from_date varchar(255),
  manproc_id uuid,
  name text,
  preposition_of_time text,
  priority bigint,
  procedure_id uuid,
  recommendations text,
  skip_days bigint,
  skip_months bigint,
  work_days boolean DEFAULT false
);

CREATE TABLE actionstatus (
  action_id uuid,
  deadline_modified boolean DEFAULT false,
  document_body text,
  done_action boolean DEFAULT false,
  done_date timestamp,
  is_hided boolean DEFAULT false,
  manproc_id uuid,
  planned_date timestamp
);

CREATE TABLE analyticsquery (
  access integer,
  analytics_query_id uuid,
  cache_file text,
  code integer,
  date_complete timestamp,
  date_start timestamp,
  inn varchar(20),
  name varchar(255),
  ogrn varchar(50),
  status integer,
  type varchar(255),
  user_email text,
  user_id_creator uuid
);

CREATE TABLE appointments (
  address text,
  appointment_date timestamp,
  appointment_end_date timestamp,
  appointment_id uuid,
  assignee_id uuid,
  author_id uuid,
  debtor_id uuid,
  debtor_name text,
  description text,
  done boolean DEFAULT false,
  google_event_id text,
  hearing_place text,
  histories text,
  is_unread boolean DEFAULT false,
  law_text text,
  manproc_id uuid,
  notes text,
  priority integer,
  ref_id uuid,
  send_to_google_calendar boolean DEFAULT false,
  short_description text,
  tag integer,
  task_status integer,
  type integer,
  updated_date timestamp,
  url text
);

CREATE TABLE assembly (
  absent_params text,
  assembly_address text,
  assembly_date timestamp,
  assembly_doc_begin timestamp,
  assembly_doc_end timestamp,
  assembly_id uuid,
  assembly_note varchar(255),
  assembly_reg_begin timestamp,
  assembly_reg_end timestamp,
  author uuid,
  done boolean DEFAULT false,
  incomplete boolean DEFAULT false,
  initiators_info text,
  inspection_address boolean DEFAULT false,
  is_absentee boolean DEFAULT false,
  is_first_assembly boolean DEFAULT false,
  is_repeated boolean DEFAULT false,
  json text,
  manproc_id uuid,
  msginfedresursdate timestamp,
  msginfedresursnumber text,
  show_in_manager_report boolean DEFAULT false,
  type integer
);

CREATE TABLE assemblyrepresentative (
  address varchar(255),
  assembly_id uuid,
  contact_id uuid,
  custom_status varchar(255),
  document varchar(255),
  is_default boolean DEFAULT false,
  manproc_id uuid,
  name varchar(255),
  party_name varchar(255),
  passport varchar(255),
  repr_id uuid,
  status integer
);

CREATE TABLE budget (
  budget_id uuid,
  date_composition timestamp,
  date_modification timestamp,
  date_planned timestamp,
  manproc_id uuid
);

CREATE TABLE budgetitem (
  budget_id uuid,
  budgetitem_id uuid,
  description text,
  itemtype_id uuid,
  projected_expense numeric(19,4),
  real_expense numeric(19,4),
  total_expense numeric(19,4)
);

CREATE TABLE budgetitemtype (
  custom boolean DEFAULT false,
  expense_type integer,
  itemtype_id uuid,
  name varchar(255),
  procedure_id uuid
);

CREATE TABLE budgetsettings (
  category_id uuid,
  itemtype_id uuid
);

CREATE TABLE building (
  address varchar(255),
  author uuid,
  building_id uuid,
  building_rest numeric(19,4),
  building_sum numeric(19,4),
  city varchar(100),
  manproc_id uuid,
  name varchar(255),
  number bigint,
  post_index varchar(6),
  province varchar(255)
);

CREATE TABLE commitment (
  commitment_id uuid,
  commitment_name varchar(255),
  non_voting boolean DEFAULT false
);

CREATE TABLE contact (
  a_address varchar(255),
  a_address2 varchar(255),
  account_contact_id uuid,
  author uuid,
  bank_bik varchar(9),
  bank_branch_name varchar(255),
  bank_is_structured boolean DEFAULT false,
  bank_korrschet varchar(20),
  bank_licschet varchar(22),
  bank_name varchar(255),
  bank_requisites text,
  bank_schet varchar(20),
  celphone varchar(25),
  city varchar(100),
  city2 varchar(255),
  contact_id uuid,
  country varchar(100),
  country2 varchar(100),
  date_birth date,
  description text,
  director varchar(255),
  email varchar(255),
  fax varchar(25),
  firstname varchar(50),
  id_region integer,
  id_region_postal integer,
  inn varchar(20),
  isaccredited boolean DEFAULT false,
  kpp varchar(9),
  lastname varchar(255),
  main_bank_id uuid,
  middlename varchar(50),
  number_prefix varchar(255),
  ogrn varchar(50),
  passport_given varchar(255),
  passport_id uuid,
  passport_number varchar(25),
  passport_series varchar(25),
  phone varchar(255),
  phone_code varchar(10),
  post_index varchar(6),
  post_index2 varchar(255),
  region1 varchar(255),
  region2 varchar(255),
  sex boolean DEFAULT false,
  shortname varchar(255),
  type_id uuid,
  sync_id uuid
);

CREATE TABLE contacttype (
  bank boolean DEFAULT false,
  commissioner boolean DEFAULT false,
  company boolean DEFAULT false,
  judg boolean DEFAULT false,
  name varchar(50),
  other boolean DEFAULT false,
  person boolean DEFAULT false,
  press boolean DEFAULT false,
  selfcontrol boolean DEFAULT false,
  tax boolean DEFAULT false,
  type_id uuid
);

CREATE TABLE controlperson (
  birthday timestamp,
  contact_id uuid,
  control_person_id integer,
  control_type text,
  control_types_changelog text,
  finish_control_date timestamp,
  items_data text,
  manproc_id uuid,
  snils text,
  start_control_date timestamp
);

CREATE TABLE courtdocuments (
  case_number varchar(255),
  casebook_doc_id uuid,
  file_path text,
  id uuid,
  in_file_storage boolean DEFAULT false,
  include_type integer,
  is_claims_saved boolean DEFAULT false,
  manproc_id uuid,
  name varchar(255),
  publish_date timestamp,
  type integer
);

CREATE TABLE creditorclaim (
  author uuid,
  building_info text,
  building_premise_info text,
  building_rest numeric(19,4),
  building_sum numeric(19,4),
  canvote boolean DEFAULT false,
  casebook_doc_id uuid,
  claim text,
  claim_date timestamp,
  claim_group_id uuid,
  claim_id uuid,
  claim_is_note_vote boolean DEFAULT false,
  claim_no bigint,
  claim_ref_id uuid,
  claim_sum numeric(19,4),
  comment text,
  commitment varchar(255),
  commitment_id uuid,
  date_in timestamp,
  date_review_sent timestamp,
  datetime_added timestamp,
  dont_take_in_mass_repayment boolean DEFAULT false,
  exclude_date timestamp,
  exclude_reason varchar(255),
  include boolean DEFAULT false,
  is_archive boolean DEFAULT false,
  is_denied boolean DEFAULT false,
  is_moved boolean DEFAULT false,
  is_mortgaged_property boolean DEFAULT false,
  man_proc_team_id uuid,
  next_id uuid,
  note text,
  number_line bigint,
  perc_period varchar(30),
  perc_rate numeric(19,4),
  prev_group_id uuid,
  prev_id uuid,
  reason text,
  receipt_date timestamp,
  registry_id uuid,
  review_sent smallint,
  root_id uuid,
  save_changed_date timestamp,
  stated_claim_amount numeric(19,4),
  status smallint,
  transaction_id uuid
);

CREATE TABLE creditorclaimhistory (
  claim_id uuid,
  comment varchar(255),
  date_in timestamp,
  date_paid timestamp,
  hist_id uuid,
  link_to_next varchar(100),
  next_id uuid,
  note varchar(255),
  number_line bigint,
  outcome_id uuid,
  percent numeric(19,4),
  prev_id uuid,
  root_id uuid,
  sum_paid numeric(19,4),
  sum_rest numeric(19,4)
);

CREATE TABLE creditorclaimpawn (
  claim_id uuid,
  contract text,
  date_in timestamp,
  next_id uuid,
  note varchar(255),
  number_line bigint,
  pawn_id uuid,
  pawn_sum numeric(19,4),
  prev_id uuid,
  root_id uuid
);

CREATE TABLE creditorregistry (
  account text,
  address text,
  address_post text,
  building_id uuid,
  contact_id uuid,
  creditor_bank_bik text,
  creditor_bank_branch_name text,
  creditor_bank_is_structured boolean DEFAULT false,
  creditor_bank_korrschet text,
  creditor_bank_licschet text,
  creditor_bank_name text,
  creditor_bank_requisites text,
  creditor_bank_schet text,
  creditor_no bigint,
  date_in timestamp,
  director varchar(255),
  is_moved boolean DEFAULT false,
  manproc_id uuid,
  move_note varchar(255),
  name text,
  next_id uuid,
  note varchar(255),
  number_line bigint,
  part smallint,
  prev_id uuid,
  queue smallint,
  registry_id uuid,
  requisites text,
  root_id uuid,
  save_changed_date date
);

CREATE TABLE dataexchange (
  data_mart_xml_hash varchar(32),
  date_exchange_finish timestamp,
  is_use_access_available boolean DEFAULT false,
  is_use_data_mart boolean DEFAULT false,
  is_use_data_mart_km boolean DEFAULT false,
  is_use_data_mart_report boolean DEFAULT false,
  is_use_data_mart_rtt boolean DEFAULT false,
  manproc_id uuid,
  outcome_source_type integer,
  send_km_for_bidding boolean DEFAULT false
);

CREATE TABLE dataexchangelog (
  data_exchange_log_id uuid,
  description text,
  filepath varchar(255),
  finish_date timestamp,
  is_started_by_timer boolean DEFAULT false,
  start_date timestamp,
  user_id uuid
);

CREATE TABLE debtorbankcard (
  account_num varchar(20),
  bank_address text,
  bank_name varchar(255),
  card_exp_date varchar(5),
  card_id uuid,
  card_num varchar(19),
  card_status smallint,
  comments text,
  debtor_id uuid,
  is_virtual boolean DEFAULT false,
  status_changed_date timestamp,
  transfer_date timestamp
);

-- The debtor's family (spouses, dependents, heirs): one row per member, its data as JSON
-- (read by DebtorFamilyDAO; member_type is FamilyMemberType).
CREATE TABLE debtorfamily (
  family_member_id uuid,
  deptor_id uuid,
  member_type smallint,
  json text
);

CREATE TABLE deptor (
  a_address text,
  a_address2 text,
  account text,
  account_contact_id uuid,
  activity text,
  category text,
  celphone text,
  city text,
  city2 text,
  closed boolean DEFAULT false,
  date_birth timestamp,
  date_death timestamp,
  date_dismissal_workers timestamp,
  deceased_info_given_date timestamp,
  deceased_info_number text,
  deceased_info_series text,
  declension_id uuid,
  deptor_id uuid,
  deregistred boolean DEFAULT false,
  egrulexclusiondate timestamp,
  egrulexclusionnumber text,
  email text,
  employer integer,
  fax text,
  first_name text,
  fss_reg varchar(50),
  fullname text,
  id_region bigint,
  id_region_fact bigint,
  ifns_id uuid,
  inn text,
  is_confirmed_living_wage boolean DEFAULT false,
  is_employable boolean DEFAULT false,
  is_pensioner boolean DEFAULT false,
  is_receive_living_wage boolean DEFAULT false,
  json text,
  kpp text,
  last_name text,
  living_wage_account_group smallint DEFAULT 1,
  living_wage_contact_id uuid,
  living_wage_requisites text,
  manager_firstname text,
  manager_lastname text,
  manager_middlename text,
  manager_type bigint,
  middle_name text,
  name text,
  ogrn text,
  okpo text,
  okved text,
  passport_code varchar(7),
  passport_date timestamp,
  passport_given text,
  passport_number text,
  passport_series text,
  personal_documents text,
  pfr_reg varchar(50),
  phone text,
  phone_code text,
  place_birth text,
  post_index text,
  post_index2 text,
  previous_fio_list text,
  previous_passport_info text,
  region1 text,
  region2 text,
  securitylevel integer,
  sex boolean DEFAULT false,
  snils text,
  territoryfactor double precision,
  transfer_living_wage_kind smallint DEFAULT 0,
  use_fact_region_for_living_wage boolean DEFAULT false,
  sync_id uuid
);

CREATE TABLE deptoraccount (
  account varchar(50),
  account_contact_id uuid,
  account_form varchar(50),
  account_note text,
  account_type integer,
  balance_on_date date,
  blocked_date timestamp,
  close_date timestamp,
  currency_value integer,
  deptor_account_id uuid,
  deptor_id uuid,
  is_active boolean DEFAULT false,
  is_blocked boolean DEFAULT false,
  is_close boolean DEFAULT false,
  open_date timestamp,
  starting_balance double precision
);

CREATE TABLE deptorcontacts (
  contact_id uuid,
  deptor_id uuid
);

CREATE TABLE deptorsdebt (
  allow_send_to_probili boolean DEFAULT false,
  analyse_data text,
  analyse_price text,
  analyse_request_hash varchar(32),
  analyse_revision integer,
  analyse_url text,
  at_dm_for_bidding boolean DEFAULT false,
  author uuid,
  bidding_stage_id smallint,
  comment text,
  date_sold timestamp,
  debitor_contact_id uuid,
  debitor_ogrn varchar(50),
  debitoraddress varchar(255),
  debitorname varchar(255),
  debt_court text,
  debt_date_reason timestamp,
  debt_document_reason varchar(255),
  debt_executive_documents text,
  debt_number_reason varchar(255),
  debt_pretenzion text,
  debt_sale text,
  debtdate timestamp,
  debtnumber integer,
  debtor_bankruptcy text,
  debtstatus integer,
  debtvalue double precision,
  deduct_json text,
  exactdate timestamp,
  exactsumm double precision,
  fedresurs_class_json text,
  has_pinned_file boolean DEFAULT false,
  has_request boolean DEFAULT false,
  id uuid,
  in_report boolean DEFAULT false,
  inn varchar(50),
  is_sale_paid boolean DEFAULT false,
  item_exclude boolean DEFAULT false,
  item_sold boolean DEFAULT false,
  manproc_id uuid,
  method_implementation varchar(255),
  not_included boolean DEFAULT false,
  price_sold double precision,
  reason_for_exclusion text,
  recepient_pro_json text,
  recepients_to_all boolean DEFAULT false,
  recepients_to_pro boolean DEFAULT false,
  region_code smallint,
  sold_contract_number varchar(50),
  sum_debited double precision,
  sum_exacted double precision,
  sum_repaid_debtor double precision,
  summ double precision,
  writebase varchar(255),
  writedate timestamp
);

CREATE TABLE deptorsproperty (
  author uuid,
  id uuid,
  manproc_id uuid,
  propname varchar(255),
  propnote varchar(255),
  propnumber integer,
  propowner varchar(255),
  proppricebalance double precision,
  proppriceestimation double precision,
  proppricepermanent double precision
);

CREATE TABLE document (
  add_reports boolean DEFAULT false,
  blank_id uuid,
  checksumm varchar(32),
  copy_file boolean DEFAULT false,
  custom boolean DEFAULT false,
  description text,
  document_id uuid,
  elems text,
  excluded boolean DEFAULT false,
  extend varchar(255),
  fields text,
  mail_type integer,
  name varchar(255),
  onblank boolean DEFAULT false,
  r_addr uuid,
  r_name uuid,
  ref_document_id uuid,
  template varchar(255),
  type integer
);

CREATE TABLE documentarchive (
  action_id uuid,
  date_created timestamp,
  document bytea,
  document_id uuid,
  document_name text,
  last_updated timestamp,
  manproc_id uuid,
  params bytea,
  row_id uuid,
  type bigint,
  zipped_data boolean DEFAULT false
);

CREATE TABLE documentgroup (
  documentgroup_id uuid,
  name text,
  visible boolean DEFAULT false
);

CREATE TABLE documentgroupvalues (
  document_id uuid,
  documentgroup_id uuid
);

CREATE TABLE documentparams (
  document_id uuid,
  param_id uuid,
  parent_action_id uuid,
  parent_id uuid
);

CREATE TABLE documentparamvalues (
  action_id uuid,
  document_id uuid,
  generation_date timestamp,
  manproc_id uuid,
  param_id uuid,
  param_value text
);

CREATE TABLE efirmessages (
  body text,
  debtor_id uuid,
  is_added_appointment boolean DEFAULT false,
  is_added_outcome boolean DEFAULT false,
  message_id integer GENERATED BY DEFAULT AS IDENTITY,
  message_number varchar(50),
  message_type varchar(50),
  publish_date timestamp,
  revision integer
);

CREATE TABLE efrsbdemand (
  date_estimated date,
  date_need_occurrence date,
  debtor_id uuid,
  id uuid,
  item_type smallint,
  manager_procedure_id uuid,
  message_arbitral_decree_type smallint,
  message_type smallint,
  item_id uuid,
  message_number varchar(50),
  message_date timestamp,
  message_efrsb_identity text
);

CREATE TABLE filterstorage (
  filter_data bytea,
  filter_id uuid
);

CREATE TABLE finanaliz (
  active boolean DEFAULT false,
  author uuid,
  autocompute boolean DEFAULT false,
  date_created timestamp,
  date_finish timestamp,
  date_start timestamp,
  finanaliz_id uuid,
  manproc_id uuid,
  name varchar(255),
  refinancing_rate double precision,
  step integer,
  unit varchar(50),
  bankrupsy_json text
);

CREATE TABLE finanaliz_data (
  b110 double precision,
  b120 double precision,
  b130 double precision,
  b135 double precision,
  b140 double precision,
  b145 double precision,
  b150 double precision,
  b190 double precision,
  b210 double precision,
  b211 double precision,
  b212 double precision,
  b213 double precision,
  b214 double precision,
  b215 double precision,
  b216 double precision,
  b217 double precision,
  b220 double precision,
  b230 double precision,
  b231 double precision,
  b240 double precision,
  b241 double precision,
  b250 double precision,
  b260 double precision,
  b270 double precision,
  b290 double precision,
  b300 double precision,
  b410 double precision,
  b411 double precision,
  b420 double precision,
  b430 double precision,
  b431 double precision,
  b432 double precision,
  b470 double precision,
  b490 double precision,
  b510 double precision,
  b515 double precision,
  b520 double precision,
  b590 double precision,
  b610 double precision,
  b620 double precision,
  b621 double precision,
  b622 double precision,
  b623 double precision,
  b624 double precision,
  b625 double precision,
  b630 double precision,
  b640 double precision,
  b650 double precision,
  b660 double precision,
  b690 double precision,
  b700 double precision,
  b940 double precision,
  b960 double precision,
  cr90 double precision,
  data_id uuid,
  date_pick timestamp,
  finanaliz_id uuid,
  lease double precision,
  r010 double precision,
  r020 double precision,
  r029 double precision,
  r030 double precision,
  r040 double precision,
  r050 double precision,
  r060 double precision,
  r070 double precision,
  r080 double precision,
  r090 double precision,
  r100 double precision,
  r120 double precision,
  r130 double precision,
  r140 double precision,
  r141 double precision,
  r142 double precision,
  r150 double precision,
  r190 double precision,
  r200 double precision
);

CREATE TABLE finanaliz_data_nb (
  b1100 double precision,
  b1110 double precision,
  b1120 double precision,
  b1130 double precision,
  b1140 double precision,
  b1150 double precision,
  b1160 double precision,
  b1170 double precision,
  b1180 double precision,
  b1190 double precision,
  b1200 double precision,
  b1210 double precision,
  b1220 double precision,
  b1230 double precision,
  b1240 double precision,
  b1250 double precision,
  b1260 double precision,
  b1300 double precision,
  b1310 double precision,
  b1320 double precision,
  b1340 double precision,
  b1350 double precision,
  b1360 double precision,
  b1370 double precision,
  b1400 double precision,
  b1410 double precision,
  b1420 double precision,
  b1430 double precision,
  b1450 double precision,
  b1500 double precision,
  b1510 double precision,
  b1520 double precision,
  b1530 double precision,
  b1540 double precision,
  b1550 double precision,
  b1600 double precision,
  b1700 double precision,
  b2100 double precision,
  b2110 double precision,
  b2120 double precision,
  b2200 double precision,
  b2210 double precision,
  b2220 double precision,
  b2300 double precision,
  b2310 double precision,
  b2320 double precision,
  b2330 double precision,
  b2340 double precision,
  b2350 double precision,
  b2400 double precision,
  b2410 double precision,
  b2421 double precision,
  b2430 double precision,
  b2450 double precision,
  b2460 double precision,
  b2500 double precision,
  b2510 double precision,
  b2520 double precision,
  b2900 double precision,
  b2910 double precision,
  cr90 double precision,
  data_id uuid,
  date_pick timestamp,
  finanaliz_id uuid,
  lease double precision
);

CREATE TABLE header (
  document_id uuid,
  dont_use_logo boolean DEFAULT false,
  logo text,
  logo_height bigint,
  logo_image bytea,
  logo_width bigint,
  logo_zoom bigint,
  manager_id uuid
);

CREATE TABLE itemgroup (
  author uuid,
  group_id uuid,
  group_type integer,
  is_personal_property_group boolean DEFAULT false,
  iscustom boolean DEFAULT false,
  kind integer,
  manproc_id uuid,
  name varchar(255),
  parent_group_id uuid,
  showall boolean DEFAULT false
);

CREATE TABLE itemlist (
  at_balance boolean DEFAULT false,
  at_dm_for_bidding boolean DEFAULT false,
  author uuid,
  bank uuid,
  bidding_stage_id smallint,
  category_id smallint,
  claim_id uuid,
  comment text,
  date_sold date,
  fedresurs_class_json text,
  group_id uuid,
  has_pinned_file boolean DEFAULT false,
  inventory_number varchar(50),
  inventory_report text,
  is_available boolean DEFAULT false,
  is_canceled boolean DEFAULT false,
  is_personal boolean DEFAULT false,
  is_sale_paid boolean DEFAULT false,
  is_write_off boolean DEFAULT false,
  item_deposit boolean DEFAULT false,
  item_exclude boolean DEFAULT false,
  item_id uuid,
  item_number bigint,
  item_sold boolean DEFAULT false,
  item_sum double precision,
  json text,
  made_year integer,
  manproc_id uuid,
  method_implementation varchar(255),
  name varchar(255),
  owned_by_mortgagee boolean DEFAULT false,
  owned_by_price double precision,
  owned_by_reason text,
  price_balance double precision,
  price_estimation double precision,
  price_manager double precision,
  price_permanent double precision,
  price_sold double precision,
  quantity double precision,
  reason_for_exclusion text,
  recepient_all boolean DEFAULT false,
  recepient_pro boolean DEFAULT false,
  recepient_pro_json text,
  region_code smallint,
  report_string text,
  sold_contract_number varchar(255),
  tag bigint,
  type6 integer,
  valuta varchar(255),
  write_off_date date,
  write_off_reason varchar(255)
);

CREATE TABLE itemlistcreditorclaim (
  claim_id uuid,
  item_id uuid
);

CREATE TABLE logs (
  act_event varchar(255),
  author uuid,
  date_change timestamp,
  description text,
  file_path text,
  id_record uuid,
  logs_id uuid,
  manproc_id uuid,
  name_section varchar(255),
  name_table varchar(255)
);

CREATE TABLE mailin (
  author uuid,
  claim_id uuid,
  code_mark smallint,
  contact_data text,
  contact_id uuid,
  document_info text,
  document_name varchar(255),
  has_pinned_file boolean DEFAULT false,
  include_report boolean DEFAULT false,
  include_report_applications boolean DEFAULT false,
  include_report_other_data boolean DEFAULT false,
  mail_id uuid,
  mail_number varchar(50),
  manproc_id uuid,
  notes text,
  number_reply text,
  receipt_date timestamp,
  receive_date timestamp,
  reply_id uuid,
  report_string text,
  send_date timestamp,
  sender varchar(255),
  type_reply integer
);

CREATE TABLE mailother (
  author uuid,
  contact_name varchar(255),
  document_name varchar(255),
  document_type bigint,
  has_pinned_file boolean DEFAULT false,
  mail_id uuid,
  mail_number varchar(50),
  manproc_id uuid,
  notes text,
  original_document_id uuid,
  send_date timestamp,
  summ double precision
);

CREATE TABLE mailout (
  author uuid,
  contact_data text,
  contact_id uuid,
  declared_amount numeric(19,4),
  delivery_date timestamp,
  document_info text,
  document_name varchar(255),
  has_pinned_file boolean DEFAULT false,
  include_report boolean DEFAULT false,
  include_report_applications boolean DEFAULT false,
  include_report_other_data boolean DEFAULT false,
  is_list boolean DEFAULT false,
  is_return boolean DEFAULT false,
  mail_id uuid,
  mail_number varchar(50),
  mail_registry_id uuid,
  manproc_id uuid,
  measure_report_type integer,
  notes text,
  original_document_id uuid,
  parent_id uuid,
  personlist_json text,
  post_track_number varchar(50),
  receipt_date timestamp,
  remember_date timestamp,
  reply_date timestamp,
  reply_id uuid,
  report_string text,
  response_waiting_date timestamp,
  rpss_api_sended timestamp,
  rpss_created timestamp,
  rpss_id varchar(11),
  rpss_last_update timestamp,
  rpss_status integer,
  russian_post_comment text,
  russian_post_id text,
  russian_post_shipment_amount numeric(19,4),
  send_date timestamp,
  sender varchar(255),
  sender_address varchar(255),
  transaction_id uuid,
  type_envelope varchar(5),
  type_request integer,
  weight integer
);

CREATE TABLE mailregistry (
  author uuid,
  mail_count integer,
  mail_type smallint,
  manproc_id uuid,
  no_return smallint,
  notes text,
  postoffice_address varchar(255),
  postoffice_code varchar(20),
  registry_id uuid,
  registry_name varchar(255),
  registry_number varchar(50),
  russian_post_batch_amount numeric(19,4),
  russian_post_batch_name text,
  russian_post_id text,
  send_date date,
  transaction_id uuid,
  type_envelope varchar(5),
  type_notification varchar(20),
  type_payment varchar(20)
);

CREATE TABLE manager (
  a_address varchar(255),
  a_city varchar(100),
  a_index varchar(6),
  a_region varchar(100),
  added_documents text,
  analitics_login varchar(25),
  analitics_pswd text,
  arbitr_login varchar(50),
  arbitr_pass text,
  bank_account_properties_json text,
  c_address varchar(255),
  celphone varchar(25),
  corresp_address_json text,
  datamart_sro_access_load_date timestamp,
  datamart_sro_email varchar(50),
  datamart_sro_has_access boolean DEFAULT false,
  date_birth timestamp,
  declension_id uuid,
  default_post_address integer,
  deptor_check_sum varchar(32),
  deptor_info text,
  diploma_number varchar(50),
  efir_login varchar(25),
  efir_pswd text,
  efir_regnum varchar(25),
  email varchar(50),
  email_elk_skb varchar(255),
  ensurence_name varchar(1000),
  ensurence_number varchar(1000),
  fax varchar(25),
  filestorage varchar(255),
  firstname varchar(50),
  foto_image bytea,
  h_address varchar(255),
  h_address_json text,
  h_city varchar(100),
  h_index varchar(6),
  h_region varchar(100),
  has_elk_skb boolean DEFAULT false,
  inn varchar(12),
  insurance_json text,
  is_accept_access boolean DEFAULT false,
  is_accept_data_mart boolean DEFAULT false,
  is_accept_status integer,
  lastname varchar(50),
  manager_id uuid,
  member_no varchar(50),
  memberof varchar(255),
  middlename varchar(50),
  passport_code varchar(10),
  passport_date timestamp,
  passport_given varchar(255),
  passport_number varchar(6),
  passport_series varchar(4),
  phone varchar(25),
  phone_elk_skb varchar(25),
  place_birth varchar(255),
  reception_time_begin timestamp,
  reception_time_end timestamp,
  rpss_api_id varchar(10),
  rpss_api_token text,
  rsit_login varchar(50),
  rsit_password text,
  russian_post_login varchar(50),
  russian_post_password text,
  russian_post_token text,
  sex boolean DEFAULT false,
  shortsro varchar(255),
  sign_image bytea,
  snils varchar(14),
  sro_address varchar(255),
  sro_address_json text,
  sro_inn varchar(12),
  sro_ogrn varchar(15),
  sync_id uuid
);

CREATE TABLE managerdeptor (
  deptor_id uuid,
  manager_id uuid
);

CREATE TABLE managerprocedure (
  accounts_report_au_period_end date,
  accounts_report_au_period_start date,
  ama_procedure_close_date timestamp,
  ama_procedure_switch_date timestamp,
  appeals text,
  appoint_foundation_court text,
  appointfoundation smallint,
  assembly_builder_date timestamp,
  assembly_date timestamp,
  assembly_id uuid,
  assigned_manager_date timestamp,
  assigned_manager_resolute timestamp,
  attached_report_docs text,
  attached_report_docs_personal text,
  begin_foundation_court text,
  beginfoundation smallint,
  builder_assembly_id uuid,
  closed boolean DEFAULT false,
  comm_assembly_id uuid,
  contact_id uuid,
  deal_json text,
  deceased_foundation smallint,
  deceased_foundation_court text,
  deceased_foundation_date timestamp,
  deceased_resolution_date timestamp,
  declarant_id uuid,
  declarant_name text,
  declaration_date timestamp,
  deptor_id uuid,
  description text,
  efrsb_message_settings_json text,
  ensurence_dop_name varchar(255),
  ensurence_dop_number text,
  estimate_data varchar(255),
  fedresurs_date timestamp,
  fedresurs_message_json text,
  fedresurs_number varchar(6),
  finanaliz_conducting_info text,
  info_about_deposit text,
  inventory_data text,
  is_deposit_actions_finished boolean DEFAULT false,
  is_iomanager boolean DEFAULT false,
  json_biddings text,
  judge_name text,
  last_registry_dates text,
  manager_email varchar(50),
  manager_id uuid,
  manager_report_personal_settings text,
  manager_report_settings text,
  managerfee numeric(19,4),
  managerfee_date timestamp,
  manproc_id uuid,
  mask_mail_in varchar(50),
  mask_mail_out varchar(50),
  measure text,
  newspaper_contact_id uuid,
  newspaper_no varchar(28),
  next_session_date timestamp,
  notes text,
  open_proc_court_doc_id uuid,
  owner_contact_id uuid,
  owner_info text,
  poster_no varchar(28),
  proc_start_resolute timestamp,
  procedure_continue timestamp,
  procedure_continue_history_json text,
  procedure_finish timestamp,
  procedure_id uuid,
  procedure_start timestamp,
  procedure_status smallint,
  project_group_id integer,
  publication_date timestamp,
  registry_report_data text,
  registryclose_date timestamp,
  restructuring_plan_json text,
  rosreestr_id uuid,
  submit_date timestamp,
  submit_message text,
  subsidiary text,
  suggestion_report text,
  verdict_def_id varchar(50),
  verdict_id varchar(50),
  worker_assembly_id uuid,
  sync_id uuid
);

CREATE TABLE managerprocedureteam (
  accreditation varchar(100),
  additional_contract text,
  amount numeric(19,4),
  category_id uuid,
  contract varchar(100),
  contract_payment_date timestamp,
  court_date date,
  description varchar(100),
  doc_date timestamp,
  doc_kind varchar(255),
  doc_number varchar(50),
  expiration_date timestamp,
  expiration_desc varchar(255),
  expiration_type bigint,
  firstname varchar(50),
  founding_source varchar(100),
  inn varchar(12),
  is_create_cur_claim boolean DEFAULT false,
  is_organization boolean DEFAULT false,
  is_terminated boolean DEFAULT false,
  lastname varchar(255),
  manproc_id uuid,
  middlename varchar(50),
  notes text,
  payment_creditors_name text,
  payment_day integer,
  payment_info integer,
  payment_on_day_off integer,
  payment_type integer,
  queue integer,
  regularity bigint,
  starting_date timestamp,
  team_id uuid,
  terminated_date date,
  termination_agreement text
);

CREATE TABLE messages (
  date_created timestamp,
  is_deleted boolean DEFAULT false,
  is_readed boolean DEFAULT false,
  message_id uuid,
  object_date timestamp,
  object_id uuid,
  object_type integer,
  reference_id varchar(255),
  title varchar(255),
  type integer,
  user_id uuid
);

CREATE TABLE news (
  active_to timestamp,
  content text,
  is_important boolean DEFAULT false,
  is_voting boolean DEFAULT false,
  news_id uuid,
  title varchar(255)
);

CREATE TABLE params (
  dataname varchar(255),
  datasource varchar(255),
  name text,
  param_id uuid,
  type integer,
  visible boolean DEFAULT false
);

CREATE TABLE personalitem (
  author uuid,
  item_id uuid,
  json text,
  manproc_id uuid,
  sync_id uuid
);

CREATE TABLE procedurelist (
  custom boolean DEFAULT false,
  managertitle text,
  name text,
  padezh_managertitle text,
  padezh_name text,
  parent_id uuid,
  procedure_id uuid,
  readablename text,
  shortname varchar(255)
);

CREATE TABLE prosecution (
  claim_sum numeric(19,4),
  control_person_id integer,
  prosecution_id integer,
  prosecution_result text,
  send_date timestamp
);

CREATE TABLE prosecutionviolation (
  prosecution_id integer,
  violation_id integer
);

CREATE TABLE report (
  report_id serial,
  manproc_id uuid,
  period_start_date timestamp,
  period_end_date timestamp,
  report_date timestamp,
  status varchar(20),
  stored_date timestamp,
  ready_date timestamp,
  approve_date timestamp,
  sent_date timestamp,
  file_name text,
  attachments text,
  is_added_in_background_task boolean DEFAULT false,
  user_id uuid
);

CREATE TABLE suggestion (
  custom boolean DEFAULT false,
  id_suggestion uuid,
  suggestion_text text
);

CREATE TABLE systemtable (
  "key" varchar(255),
  "value" text
);

CREATE TABLE userlist (
  accesslevel smallint,
  account_summary_settings text,
  club_au_auto_login boolean DEFAULT false,
  club_au_is_opened boolean DEFAULT false,
  club_au_login varchar(50),
  club_au_password text,
  data_exchange_finish timestamp,
  data_exchange_settings text,
  fullname varchar(100),
  login varchar(25),
  manager_id uuid,
  open_create_form_claim_cur boolean DEFAULT false,
  password varchar(50),
  position varchar(100),
  scheduller_options text,
  settings_auto_exclude_living_wage smallint,
  user_id uuid
);

CREATE TABLE userprocedure (
  manproc_id uuid,
  user_id uuid
);

CREATE TABLE violation (
  damage_sum numeric(19,4),
  description text,
  finish_date timestamp,
  manproc_id uuid,
  number_line integer,
  start_date timestamp,
  violation_id integer,
  violation_type_id integer
);

CREATE TABLE worker (
  contact_id uuid,
  date_notification timestamp,
  deptor_id uuid,
  is_member_assembly boolean DEFAULT false,
  order_date timestamp,
  order_number varchar(50),
  position varchar(255),
  snils varchar(14),
  worker_id uuid
);

-- Stored declensions of names (Manager/Deptor.declension_id), one row per case (padezh 1..6),
-- read by AMA.NameDeclension's PersonDeclensionDAO.
CREATE TABLE declension (
  declension_id uuid,
  padezh smallint,
  lastname varchar(255),
  firstname varchar(255),
  middlename varchar(255)
);

-- The Creditor view (an Access saved query): every contact, with the display name
-- the register shows. A person (type 1) is "last first middle", skipping empty parts;
-- any other contact is its lastname. One table, so UPDATE Creditor SET author works.
CREATE VIEW creditor AS
SELECT c.*,
       CASE WHEN c.type_id = '00000001-0000-0000-0000-000000000000'::uuid
            THEN c.lastname
                 || CASE WHEN coalesce(c.firstname, '') = '' THEN '' ELSE ' ' || c.firstname END
                 || CASE WHEN coalesce(c.middlename, '') = '' THEN '' ELSE ' ' || c.middlename END
            ELSE c.lastname END AS name
FROM contact c;

-- The financial-analysis report page saves its report JSON (BankrupsyJson) with the analysis.
COMMENT ON COLUMN finanaliz.bankrupsy_json IS 'bankruptcy-report JSON of this financial analysis';

DO $$
DECLARE t regclass;
BEGIN
  FOR t IN SELECT DISTINCT attrelid::regclass FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid
           WHERE c.relkind = 'r' AND c.relnamespace = 'public'::regnamespace AND a.atttypid = 'boolean'::regtype LOOP
    EXECUTE format('CREATE TRIGGER access_yes_no BEFORE INSERT OR UPDATE ON %s FOR EACH ROW EXECUTE FUNCTION access_yes_no()', t);
  END LOOP;
END $$;

-- System rows. A system id is the enum value in the first group of a GUID, as
-- DBCommon.GetGuid builds it: value 1 -> {00000001-0000-0000-0000-000000000000}.
CREATE FUNCTION pg_temp.sys_id(integer) RETURNS uuid
  LANGUAGE sql AS $$ SELECT (lpad(to_hex($1), 8, '0') || '-0000-0000-0000-000000000000')::uuid $$;

-- DBCommon.ContactType: Person 1, Bank 2, Company 3, SelfControl 4.
INSERT INTO contacttype (type_id, name, person, company, bank, selfcontrol) VALUES
  (pg_temp.sys_id(1), 'Физическое лицо', true, false, false, false),
  (pg_temp.sys_id(2), 'Банк', false, true, true, false),
  (pg_temp.sys_id(3), 'Юридическое лицо', false, true, false, false),
  (pg_temp.sys_id(4), 'СРО', false, true, false, true);

-- DBCommon.ManagerProcedureType: N 1, OD 2, VU 3, KP 4, RD 5, RI 6, UD 7, NN 8, ODN 9,
-- VUN 10, KPN 11, KDL 12, KDLNK 13, KDP 14, KDV 15.
INSERT INTO procedurelist (procedure_id, name, readablename, shortname, padezh_name, managertitle, padezh_managertitle, custom) VALUES
  (pg_temp.sys_id(1), 'Наблюдение', 'Наблюдение', 'Н', 'наблюдения', 'Временный управляющий', 'временного управляющего', false),
  (pg_temp.sys_id(8), 'Наблюдение (НН)', 'Наблюдение', 'НН', 'наблюдения', 'Временный управляющий', 'временного управляющего', false),
  (pg_temp.sys_id(2), 'Финансовое оздоровление', 'Финансовое оздоровление', 'ФО', 'финансового оздоровления', 'Административный управляющий', 'административного управляющего', false),
  (pg_temp.sys_id(9), 'Финансовое оздоровление (ФОН)', 'Финансовое оздоровление', 'ФОН', 'финансового оздоровления', 'Административный управляющий', 'административного управляющего', false),
  (pg_temp.sys_id(4), 'Конкурсное производство', 'Конкурсное производство', 'КП', 'конкурсного производства', 'Конкурсный управляющий', 'конкурсного управляющего', false),
  (pg_temp.sys_id(11), 'Конкурсное производство (КПН)', 'Конкурсное производство', 'КПН', 'конкурсного производства', 'Конкурсный управляющий', 'конкурсного управляющего', false),
  (pg_temp.sys_id(5), 'Реструктуризация долгов гражданина', 'Реструктуризация долгов', 'РД', 'реструктуризации долгов', 'Финансовый управляющий', 'финансового управляющего', false),
  (pg_temp.sys_id(6), 'Реализация имущества гражданина', 'Реализация имущества', 'РИ', 'реализации имущества', 'Финансовый управляющий', 'финансового управляющего', false),
  (pg_temp.sys_id(3), 'Внешнее управление', 'Внешнее управление', 'ВУ', 'внешнего управления', 'Внешний управляющий', 'внешнего управляющего', false),
  (pg_temp.sys_id(10), 'Внешнее управление (ВУН)', 'Внешнее управление', 'ВУН', 'внешнего управления', 'Внешний управляющий', 'внешнего управляющего', false),
  (pg_temp.sys_id(7), 'Реализация имущества умершего гражданина', 'Реализация имущества умершего', 'УД', 'реализации имущества', 'Финансовый управляющий', 'финансового управляющего', false),
  (pg_temp.sys_id(12), 'Процедура КДЛ', 'Процедура КДЛ', 'КДЛ', 'процедуры КДЛ', 'Управляющий', 'управляющего', false),
  (pg_temp.sys_id(13), 'Процедура КДЛНК', 'Процедура КДЛНК', 'КДЛНК', 'процедуры КДЛНК', 'Управляющий', 'управляющего', false),
  (pg_temp.sys_id(14), 'Процедура КДП', 'Процедура КДП', 'КДП', 'процедуры КДП', 'Управляющий', 'управляющего', false),
  (pg_temp.sys_id(15), 'Процедура КДВ', 'Процедура КДВ', 'КДВ', 'процедуры КДВ', 'Управляющий', 'управляющего', false);

-- Item groups: DBCommon.GroupIDShowAll 1, the "all property" row (it sorts first, and
-- ItemGroupBO.GetGroupTree drops the first row), then DBCommon.SystemItemGroups (kind =
-- AssetsType: 1 non-current, 2 current): Buildings 2, Constructions 3, InsulatedSpace 4,
-- LandPlot 5, IncomplConstr 6, Transport 7, Equipment 8, OS 9, IntangibleAssets 10,
-- Others 11, DeptorsDebt 12, Resources 13, FinishedProduct 14, CashAssets 15, NDS 16,
-- FloatingOthers 17, ExtrafloatingOthers 18.
INSERT INTO itemgroup (group_id, name, group_type, kind, iscustom, showall, is_personal_property_group) VALUES
  (pg_temp.sys_id(1), 'Всё имущество', 0, 0, false, true, false),
  (pg_temp.sys_id(2), 'Здания', 0, 1, false, false, false),
  (pg_temp.sys_id(5), 'Земельные участки', 0, 1, false, false, false),
  (pg_temp.sys_id(4), 'Обособленные помещения', 0, 1, false, false, false),
  (pg_temp.sys_id(3), 'Сооружения', 0, 1, false, false, false),
  (pg_temp.sys_id(6), 'Объекты незавершённого строительства', 0, 1, false, false, false),
  (pg_temp.sys_id(9), 'Основные средства', 0, 1, false, false, false),
  (pg_temp.sys_id(7), 'Транспортные средства', 0, 1, false, false, false),
  (pg_temp.sys_id(8), 'Оборудование', 0, 1, false, false, false),
  (pg_temp.sys_id(11), 'Прочее', 0, 1, false, false, false),
  (pg_temp.sys_id(10), 'Нематериальные активы', 0, 1, false, false, false),
  (pg_temp.sys_id(18), 'Прочие внеоборотные активы', 0, 1, false, false, false),
  (pg_temp.sys_id(15), 'Денежные средства', 0, 2, false, false, false),
  (pg_temp.sys_id(12), 'Дебиторская задолженность', 0, 2, false, false, false),
  (pg_temp.sys_id(13), 'Запасы', 0, 2, false, false, false),
  (pg_temp.sys_id(16), 'НДС по приобретённым ценностям', 0, 2, false, false, false),
  (pg_temp.sys_id(14), 'Готовая продукция', 0, 2, false, false, false),
  (pg_temp.sys_id(17), 'Прочие оборотные активы', 0, 2, false, false, false);

-- Document groups named by fixed GUIDs (DocumentGroupBO, DocumentGroupValuesDAO).
INSERT INTO documentgroup (documentgroup_id, name, visible) VALUES
  (pg_temp.sys_id(1), 'Документы', true),
  (pg_temp.sys_id(10), 'Собрание кредиторов', true),
  (pg_temp.sys_id(13), 'Собрание кредиторов (повторное)', true),
  (pg_temp.sys_id(14), 'Собрание участников строительства', true),
  (pg_temp.sys_id(15), 'Участники строительства', true),
  (pg_temp.sys_id(17), 'Комитет кредиторов', true);

-- Letterhead layouts, documents of type 0 (DocumentDAO.SelectHeadersCommand, HeaderBO):
-- DBCommon.HeaderDocumentId WithoutHeader 1, HeaderId1 2 ... HeaderId6 7.
INSERT INTO document (document_id, name, type, custom) VALUES
  (pg_temp.sys_id(1), 'Без заголовка', 0, false),
  (pg_temp.sys_id(2), 'Заголовок 1', 0, false),
  (pg_temp.sys_id(3), 'Заголовок 2', 0, false),
  (pg_temp.sys_id(4), 'Заголовок 3', 0, false),
  (pg_temp.sys_id(5), 'Заголовок 4', 0, false),
  (pg_temp.sys_id(6), 'Заголовок 5', 0, false),
  (pg_temp.sys_id(7), 'Заголовок 6', 0, false);
