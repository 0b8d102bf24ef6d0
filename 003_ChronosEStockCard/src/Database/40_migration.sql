-- Migration from eStockCard v2.16 (002 clsMigrationTools, job M1): the v3 tables it copies the
-- old tables into (the form's own list, keys and identity columns as that list gives them), the
-- tables its other steps read and write on the v3 database (admin privileges, free-edition
-- trimming, sales documents converted to revisions), and the customer statement procedure.
-- One batch per table, so a table another file makes does not stop the rest.
-- Columns: those the migration names, plus those the v2 upgrade step gives the old tables (v3
-- has them, after the others and in the order the step adds them: the copy goes by position).
-- The v2 sales tables (sales_order, picking, picking_invoice and details) get the
-- conversion columns from the migration itself.

-- The tables the migration copies (XtraFrmMigration.GetTableListWithKeyForV216To301); the
-- scheduler's file (20_scheduler.sql) has item_hit_rank, item_hit_rank_archive,
-- item_hitrank_perloc and location_hit_rank.

CREATE TABLE alert_archive_msg_inventory (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_archive_msg_reserve (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_archive_msg_shelf_life (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_configuration (
    company_id int NULL
);
GO

CREATE TABLE alert_item_filter (
    alert_id int NULL,
    item_id int NULL
);
GO

CREATE TABLE alert_parameter (
    alert_id int NULL,
    parameter1 float NULL,
    company_id int NULL
);
GO

CREATE TABLE alert_sel_event (
    alert_id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_statistic_details (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_trigger_msg_inventory (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_trigger_msg_reserve (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_trigger_msg_shelf_life (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE alert_user_email (
    alert_id int NULL,
    email nvarchar(100) NULL,
    userid nvarchar(50) NULL
);
GO

CREATE TABLE chronos_system (
    company_id int NULL,
    currency_code nvarchar(100) NULL
);
GO

CREATE TABLE company_profile (
    id int IDENTITY(1,1),
    company_name nvarchar(100) NULL
);
GO

CREATE TABLE customize_reports (
    report_name nvarchar(100) NULL,
    company_name nvarchar(100) NULL
);
GO

CREATE TABLE customer (
    id int IDENTITY(1,1),
    cust_code nvarchar(50) NULL,
    company_id int NULL,
    cust_name nvarchar(200) NULL,
    payment_term nvarchar(50) NULL,
    sales_person nvarchar(90) NULL,
    s_address1 nvarchar(90) NULL,
    s_address2 nvarchar(90) NULL,
    s_address3 nvarchar(90) NULL,
    s_address4 nvarchar(90) NULL,
    s_city nvarchar(50) NULL,
    s_state nvarchar(50) NULL,
    s_country nvarchar(50) NULL,
    s_contact_person nvarchar(50) NULL,
    s_phone_no nvarchar(50) NULL,
    s_company_name nvarchar(50) NULL,
    s_postcode nvarchar(50) NULL,
    sameasaddress char(1) NULL
);
GO

CREATE TABLE customer_sub (
    cust_id int NULL
);
GO

CREATE TABLE item_master (
    id int IDENTITY(1,1),
    item_code nvarchar(100) NULL,
    company_id int NULL,
    item_desc nvarchar(200) NULL,
    status_id int NULL,
    uom nvarchar(100) NULL,
    voided_date datetime NULL,
    voided_user nvarchar(20) NULL,
    item_type nvarchar(50) NULL,
    item_warranty int NULL,
    supp_item_code nvarchar(50) NULL
);
GO

CREATE TABLE item_sub (
    item_id int NULL,
    cost1 float NULL,
    cost10 float NULL,
    cost10_currency nvarchar(50) NULL,
    cost1_currency nvarchar(50) NULL,
    cost2 float NULL,
    cost2_currency nvarchar(50) NULL,
    cost3 float NULL,
    cost3_currency nvarchar(50) NULL,
    cost4 float NULL,
    cost4_currency nvarchar(50) NULL,
    cost5 float NULL,
    cost5_currency nvarchar(50) NULL,
    cost6 float NULL,
    cost6_currency nvarchar(50) NULL,
    cost7 float NULL,
    cost7_currency nvarchar(50) NULL,
    cost8 float NULL,
    cost8_currency nvarchar(50) NULL,
    cost9 float NULL,
    cost9_currency nvarchar(50) NULL
);
GO

CREATE TABLE edit_audit (
    txn_no int NULL
);
GO

CREATE TABLE edit_sr_movement (
    txn_no int NULL
);
GO

CREATE TABLE edit_stock (
    txn_no int NULL
);
GO

CREATE TABLE hit_rank (
    rank_code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE IN_original (
    field_name nvarchar(100) NULL
);
GO

CREATE TABLE IN_setting (
    field_name nvarchar(100) NULL,
    company_id int NULL
);
GO

CREATE TABLE inventory (
    id int IDENTITY(1,1),
    item_code nvarchar(100) NULL,
    uom nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE inventory_detail (
    id int IDENTITY(1,1),
    item_code nvarchar(100) NULL,
    uom nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE inventory_detail_hist (
    item_code nvarchar(100) NULL,
    uom nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE inventory_hist (
    item_code nvarchar(100) NULL,
    uom nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE item_category (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE item_group (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE item_packing (
    id int IDENTITY(1,1),
    item_id int NULL,
    packing int NULL,
    company_id int NULL
);
GO

CREATE TABLE item_uom (
    item_id int NULL,
    uom_id int NULL,
    cost1 float NULL,
    cost1_currency nvarchar(50) NULL,
    cost2 float NULL,
    cost2_currency nvarchar(50) NULL,
    cost3 float NULL,
    cost3_currency nvarchar(50) NULL,
    cost4 float NULL,
    cost4_currency nvarchar(50) NULL,
    cost5 float NULL,
    cost5_currency nvarchar(50) NULL,
    cost6 float NULL,
    cost6_currency nvarchar(50) NULL,
    cost7 float NULL,
    cost7_currency nvarchar(50) NULL,
    cost8 float NULL,
    cost8_currency nvarchar(50) NULL,
    cost9 float NULL,
    cost9_currency nvarchar(50) NULL,
    cost10 float NULL,
    cost10_currency nvarchar(50) NULL
);
GO

CREATE TABLE item_uom_matrix (
    item_id int NULL,
    uom_x int NULL,
    uom_y int NULL,
    company_id int NULL
);
GO

CREATE TABLE label_format (
    label_name nvarchar(100) NULL,
    company_id int NULL,
    label_id int NULL
);
GO

CREATE TABLE label_operation_rel (
    label_id int NULL,
    print_function_id int NULL,
    company_id int NULL
);
GO

CREATE TABLE label_print_function_type (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL
);
GO

CREATE TABLE label_print_item_type (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    print_func_type nvarchar(50) NULL
);
GO

CREATE TABLE location_drawing (
    draw_id int NULL,
    company_id int NULL
);
GO

CREATE TABLE location_main (
    id int IDENTITY(1,1),
    lct_code nvarchar(50) NULL,
    lct_mix_serial_no int NULL,
    sr_no_limit int NULL,
    bal_of_srno int NULL
);
GO

CREATE TABLE location_fixed_item (
    lct_code nvarchar(50) NULL,
    item_code nvarchar(100) NULL,
    company_id int NULL
);
GO

CREATE TABLE location_product (
    lct_id int NULL,
    item_id int NULL
);
GO

CREATE TABLE OUT_original (
    field_name nvarchar(100) NULL
);
GO

CREATE TABLE OUT_setting (
    field_name nvarchar(100) NULL,
    company_id int NULL
);
GO

CREATE TABLE Packing (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL,
    -- the packings as clsPacking writes them (the general editor's packing list)
    PackID AS (id),
    PackCode nvarchar(50) NULL,
    PackName nvarchar(255) NULL,
    StatusID int NULL,
    ReserveCol1 nvarchar(255) NULL, ReserveCol2 nvarchar(255) NULL, ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL, ReserveCol5 nvarchar(255) NULL, ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL, ReserveCol8 nvarchar(255) NULL, ReserveCol9 bit NULL, ReserveCol10 bit NULL,
    ReserveCol11 nvarchar(50) NULL, ReserveCol12 nvarchar(50) NULL, ReserveCol13 float NULL, ReserveCol14 float NULL,
    ReserveCol15 nvarchar(255) NULL,
    CompanyID int NULL
);
GO

CREATE TABLE payment_term (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL
);
GO

CREATE TABLE item_purchase_label (
    id int IDENTITY(1,1),
    cost4_currency_label nvarchar(50) NULL,
    cost4_label nvarchar(50) NULL,
    cost5_currency_label nvarchar(50) NULL,
    cost5_label nvarchar(50) NULL
);
GO

CREATE TABLE item_selling_label (
    id int IDENTITY(1,1)
);
GO

CREATE TABLE pictures (
    id int IDENTITY(1,1),
    kfilename nvarchar(200) NULL
);
GO

CREATE TABLE shipping_method (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE shipping_term (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE sr_movement (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    item_code nvarchar(100) NULL,
    company_id int NULL,
    warranty_start datetime NULL,
    warranty_end datetime NULL,
    average_cost decimal(18,5) NULL,
    total_purchase_cost decimal(18,5) NULL,
    total_selling_cost decimal(18,5) NULL,
    total_balance_cost decimal(18,5) NULL,
    first_serial char(1) NULL
);
GO

CREATE TABLE stock (
    serial_no nvarchar(50) NULL,
    item_code nvarchar(100) NULL,
    company_id int NULL,
    batch_no nvarchar(100) NULL,
    expiry_date datetime NULL,
    lot_no nvarchar(100) NULL,
    out_reserve_col1 nvarchar(200) NULL,
    out_reserve_col10 bit NULL,
    out_reserve_col2 nvarchar(200) NULL,
    out_reserve_col3 nvarchar(200) NULL,
    out_reserve_col4 nvarchar(200) NULL,
    out_reserve_col5 nvarchar(200) NULL,
    out_reserve_col6 nvarchar(200) NULL,
    out_reserve_col7 datetime NULL,
    out_reserve_col8 datetime NULL,
    out_reserve_col9 bit NULL,
    packing nvarchar(50) NULL,
    produce_date datetime NULL,
    warranty_start datetime NULL,
    warranty_end datetime NULL,
    -- what the stock reserve screen lists and books (clsStockReserve.Get_Stock_Info, reserve quantity);
    -- the serial and location it lists are the ones its advanced filter and its reserved-quantity update read (serial_no, Location_Code)
    intTxnNo int NULL,
    strItemCode nvarchar(100) NULL,
    strItemDesc nvarchar(255) NULL,
    strSerialNo AS serial_no,
    strLocationCode nvarchar(50) NULL,
    Location_Code AS strLocationCode,
    dblAvailableQty float NULL,
    strUOM nvarchar(50) NULL,
    strItemStatusID int NULL,
    strItemRemark nvarchar(255) NULL,
    intStockQty int NULL,
    intCompanyID int NULL,
    intReservedQty int NULL,
    dtReserved datetime NULL
);
GO

CREATE TABLE stock_release (
    txn_no int NULL
);
GO

CREATE TABLE stock_release_detail (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE stock_reserve (
    txn_no int NULL
);
GO

CREATE TABLE stock_reserve_detail (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE stock_take_detail (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE stock_take_summ (
    txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE stock_take (
    txn_no int NULL
);
GO

CREATE TABLE stock_transfer_master (
    txn_no int NULL
);
GO

CREATE TABLE stock_transfer_before (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    company_id int NULL,
    reserve_col1 nvarchar(max) NULL,
    reserve_col2 nvarchar(max) NULL,
    reserve_col3 nvarchar(max) NULL,
    reserve_col4 nvarchar(max) NULL,
    reserve_col5 nvarchar(max) NULL
);
GO

CREATE TABLE stock_transfer_after (
    txn_no int NULL,
    serial_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE storage (
    lct_id int NULL,
    serial_no nvarchar(50) NULL,
    sr_seq_no int NULL,
    lct_code nvarchar(50) NULL
);
GO

CREATE TABLE supplier (
    id int IDENTITY(1,1),
    supp_code nvarchar(50) NULL,
    company_id int NULL,
    supp_name nvarchar(200) NULL,
    less_credit decimal(18,5) NULL,
    payment_term nvarchar(50) NULL,
    s_address1 nvarchar(90) NULL,
    s_address2 nvarchar(90) NULL,
    s_address3 nvarchar(90) NULL,
    s_address4 nvarchar(90) NULL,
    s_city nvarchar(50) NULL,
    s_state nvarchar(50) NULL,
    s_country nvarchar(50) NULL,
    s_contact_person nvarchar(50) NULL,
    s_phone_no nvarchar(50) NULL,
    s_company_name nvarchar(50) NULL,
    s_postcode nvarchar(50) NULL,
    sameasaddress char(1) NULL
);
GO

CREATE TABLE supplier_sub (
    supp_id int NULL
);
GO

CREATE TABLE UOM (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE txn_task (
    id int IDENTITY(1,1),
    code nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_order (
    sales_order_no nvarchar(50) NULL,
    company_id int NULL,
    attend_to nvarchar(100) NULL,
    create_datetime datetime NULL,
    creator_user nvarchar(100) NULL,
    currency nvarchar(100) NULL,
    cust_name nvarchar(100) NULL,
    cust_po_no nvarchar(100) NULL,
    deposit_amount float NULL,
    fax nvarchar(100) NULL,
    net_amount float NULL,
    payment_term nvarchar(50) NULL,
    remark nvarchar(100) NULL,
    reserve_column1 nvarchar(200) NULL,
    reserve_column13 nvarchar(200) NULL,
    reserve_column14 nvarchar(200) NULL,
    reserve_column15 nvarchar(200) NULL,
    reserve_column2 nvarchar(200) NULL,
    reserve_column3 nvarchar(200) NULL,
    reserve_column4 nvarchar(200) NULL,
    reserve_column5 nvarchar(200) NULL,
    reserve_column6 nvarchar(200) NULL,
    reserve_column7 nvarchar(200) NULL,
    reserve_column8 nvarchar(200) NULL,
    sales_person nvarchar(90) NULL,
    ship_address nvarchar(100) NULL,
    status_id int NULL,
    tel nvarchar(100) NULL,
    update_datetime datetime NULL,
    update_user nvarchar(50) NULL
);
GO

CREATE TABLE sales_order_detail (
    id int IDENTITY(1,1),
    sales_order_no nvarchar(50) NULL,
    delivered_qty float NULL,
    discount float NULL,
    item_code nvarchar(100) NULL,
    line_total float NULL,
    required_qty float NULL,
    unit_price float NULL,
    uom nvarchar(100) NULL
);
GO

CREATE TABLE picking (
    txn_no int NULL,
    company_id int NULL,
    create_datetime datetime NULL,
    creator_user nvarchar(100) NULL,
    priority int NULL,
    remark nvarchar(100) NULL,
    status_id int NULL,
    update_datetime datetime NULL,
    update_user nvarchar(50) NULL
);
GO

CREATE TABLE picking_detail (
    id int IDENTITY(1,1),
    txn_no int NULL,
    cust_name nvarchar(100) NULL,
    default_uom nvarchar(100) NULL,
    item_code nvarchar(100) NULL,
    lct_code nvarchar(100) NULL,
    pick_qty float NULL,
    ratio float NULL,
    required_qty float NULL,
    sales_order_no nvarchar(100) NULL,
    serial_no nvarchar(50) NULL,
    stock_uom nvarchar(100) NULL
);
GO

CREATE TABLE picking_invoice (
    invoice_no nvarchar(50) NULL,
    company_id int NULL,
    picking_txn_no int NULL,
    create_datetime datetime NULL,
    creator_user nvarchar(100) NULL,
    delivery_date datetime NULL,
    do_no nvarchar(100) NULL,
    update_datetime datetime NULL,
    update_user nvarchar(50) NULL
);
GO

CREATE TABLE picking_invoice_detail (
    id int IDENTITY(1,1),
    picking_txn_no int NULL,
    delivered_qty float NULL,
    item_code nvarchar(100) NULL,
    item_desc nvarchar(100) NULL,
    uom nvarchar(100) NULL
);
GO

CREATE TABLE um_user (
    id int IDENTITY(1,1),
    userid nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE um_group (
    group_id int IDENTITY(1,1),
    group_name nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE um_user_group (
    userid nvarchar(50) NULL,
    group_id int NULL
);
GO

CREATE TABLE um_group_privileges (
    group_id int NULL,
    privileges_id int NULL,
    company_id int NULL
);
GO

-- Read and written by the other migration steps on the v3 database.

CREATE TABLE um_privileges (
    id int IDENTITY(1,1),
    privileges_name nvarchar(100) NULL
);
GO

CREATE TABLE item_sell (
    cust_id int NULL,
    item_id int NULL
);
GO

CREATE TABLE item_supplier (
    item_id int NULL,
    supp_id int NULL
);
GO

CREATE TABLE chronos_currency (
    id int IDENTITY(1,1),
    currency_code nvarchar(100) NULL
);
GO

CREATE TABLE chronos_currency_conversion (
    ratio float NULL,
    company_id int NULL,
    from_curr int NULL,
    from_date datetime NULL,
    to_curr int NULL,
    to_date datetime NULL
);
GO

CREATE TABLE sequences (
    seq nvarchar(50) NULL,
    sequence_id int NULL
);
GO

-- Revision numbers of converted documents are drawn from this row.
INSERT INTO sequences (seq, sequence_id) VALUES ('rev_no', 0);
GO

CREATE TABLE sales_relations (
    company_id int NULL,
    from_revision_no int NULL,
    from_txn_no nvarchar(100) NULL,
    from_type nvarchar(100) NULL,
    so_no nvarchar(100) NULL,
    to_revision_no int NULL,
    to_txn_no nvarchar(100) NULL,
    to_type nvarchar(100) NULL,
    update_datetime datetime NULL,
    update_user nvarchar(50) NULL
);
GO

-- Documents by revision: master (latest revision), revision header, revision lines.

CREATE TABLE purchase_order_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE purchase_order_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE purchase_order_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE goods_receiving_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE goods_receiving_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE goods_receiving_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE goods_return_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE goods_return_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE goods_return_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE purchase_bill_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE purchase_bill_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE purchase_bill_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE purchase_payment_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE purchase_payment_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE purchase_payment_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_order_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL,
    so_no nvarchar(100) NULL
);
GO

CREATE TABLE sales_order_rev_rel (
    bill_to nvarchar(400) NULL,
    c_ratio float NULL,
    company_id int NULL,
    contact nvarchar(100) NULL,
    creator_user nvarchar(100) NULL,
    currency nvarchar(100) NULL,
    cust_code nvarchar(100) NULL,
    cust_name nvarchar(100) NULL,
    cust_po_no nvarchar(100) NULL,
    delivery_charges float NULL,
    fax nvarchar(100) NULL,
    less_deposit float NULL,
    modified_datetime datetime NULL,
    modified_user nvarchar(100) NULL,
    net_amount float NULL,
    pay_term nvarchar(50) NULL,
    price_scheme int NULL,
    remark nvarchar(100) NULL,
    request_delivery datetime NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col10 nvarchar(200) NULL,
    reserve_col11 nvarchar(200) NULL,
    reserve_col12 nvarchar(200) NULL,
    reserve_col13 nvarchar(200) NULL,
    reserve_col14 nvarchar(200) NULL,
    reserve_col15 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    reserve_col6 nvarchar(200) NULL,
    reserve_col7 nvarchar(200) NULL,
    reserve_col8 nvarchar(200) NULL,
    reserve_col9 nvarchar(200) NULL,
    rev_txn_no int NULL,
    revision_no nvarchar(10) NULL,
    sales_order_idx int NULL,
    sales_rep nvarchar(50) NULL,
    ship_to nvarchar(400) NULL,
    shiptosame int NULL,
    status_id int NULL,
    tax_scheme_id int NULL,
    tel nvarchar(100) NULL,
    txn_datetime datetime NULL,
    txn_tax_amount float NULL
);
GO

CREATE TABLE sales_order_rev_rel_detail (
    bal_to_invoice float NULL,
    bal_to_pack float NULL,
    bal_to_pick float NULL,
    delivery_qty float NULL,
    discount float NULL,
    from_curr int NULL,
    item_id int NULL,
    item_price float NULL,
    line_total float NULL,
    local_line_total float NULL,
    moredesc nvarchar(100) NULL,
    qty float NULL,
    ratio float NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    returned_qty float NULL,
    rev_txn_no int NULL,
    tax_amount float NULL,
    tax_scheme int NULL,
    to_curr int NULL,
    uom nvarchar(100) NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_quote_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_quote_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_quote_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_picking_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL,
    picking_no nvarchar(100) NULL
);
GO

CREATE TABLE sales_picking_rev_rel (
    bill_to nvarchar(400) NULL,
    company_id int NULL,
    contact nvarchar(100) NULL,
    creator_user nvarchar(100) NULL,
    currency nvarchar(100) NULL,
    cust_code nvarchar(100) NULL,
    cust_name nvarchar(100) NULL,
    cust_po_no nvarchar(100) NULL,
    fax nvarchar(100) NULL,
    modified_datetime datetime NULL,
    modified_user nvarchar(100) NULL,
    pay_term nvarchar(50) NULL,
    pick_by nvarchar(50) NULL,
    picking_no_idx int NULL,
    priority int NULL,
    remark nvarchar(100) NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col10 nvarchar(200) NULL,
    reserve_col11 nvarchar(200) NULL,
    reserve_col12 nvarchar(200) NULL,
    reserve_col13 nvarchar(200) NULL,
    reserve_col14 nvarchar(200) NULL,
    reserve_col15 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    reserve_col6 nvarchar(200) NULL,
    reserve_col7 nvarchar(200) NULL,
    reserve_col8 nvarchar(200) NULL,
    reserve_col9 nvarchar(200) NULL,
    rev_txn_no int NULL,
    revision_no nvarchar(10) NULL,
    sales_rep nvarchar(50) NULL,
    ship_to nvarchar(400) NULL,
    shiptosame int NULL,
    status_id int NULL,
    tel nvarchar(100) NULL,
    txn_datetime datetime NULL,
    txn_task_id int NULL
);
GO

CREATE TABLE sales_picking_rev_rel_detail (
    actual_qty float NULL,
    bal_to_deliver float NULL,
    bal_to_invoice float NULL,
    bal_to_pack float NULL,
    batch_no nvarchar(100) NULL,
    company_id int NULL,
    expiry_date datetime NULL,
    item_desc nvarchar(100) NULL,
    item_id int NULL,
    item_type nvarchar(50) NULL,
    lct_code nvarchar(100) NULL,
    lot_no nvarchar(100) NULL,
    moredesc nvarchar(100) NULL,
    out_reserve_col1 nvarchar(200) NULL,
    out_reserve_col10 bit NULL,
    out_reserve_col2 nvarchar(200) NULL,
    out_reserve_col3 nvarchar(200) NULL,
    out_reserve_col4 nvarchar(200) NULL,
    out_reserve_col5 nvarchar(200) NULL,
    out_reserve_col6 nvarchar(200) NULL,
    out_reserve_col7 datetime NULL,
    out_reserve_col8 datetime NULL,
    out_reserve_col9 bit NULL,
    produce_date datetime NULL,
    ratio float NULL,
    release_by nvarchar(50) NULL,
    required_qty float NULL,
    required_uom nvarchar(100) NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    reserve_qty float NULL,
    rev_txn_no int NULL,
    serial_no nvarchar(50) NULL,
    so_no nvarchar(100) NULL,
    so_rev_txn_no int NULL,
    status_id int NULL,
    stock_item_code nvarchar(100) NULL,
    stock_pack nvarchar(50) NULL,
    stock_uom nvarchar(100) NULL,
    total_pick_qty float NULL,
    txn_no int NULL,
    wo_no nvarchar(50) NULL
);
GO

CREATE TABLE sales_packing_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_packing_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_packing_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_shipping_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_shipping_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_shipping_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_delivery_order_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    do_no nvarchar(100) NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_delivery_order_rev_rel (
    bill_to nvarchar(400) NULL,
    company_id int NULL,
    contact nvarchar(100) NULL,
    creator_user nvarchar(100) NULL,
    currency nvarchar(100) NULL,
    cust_code nvarchar(100) NULL,
    cust_name nvarchar(100) NULL,
    cust_po_no nvarchar(100) NULL,
    delivery_date datetime NULL,
    do_no_idx int NULL,
    fax nvarchar(100) NULL,
    modified_datetime datetime NULL,
    modified_user nvarchar(100) NULL,
    multiple_cust nvarchar(50) NULL,
    multiple_sono nvarchar(200) NULL,
    pay_term nvarchar(50) NULL,
    remark nvarchar(100) NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col10 nvarchar(200) NULL,
    reserve_col11 nvarchar(200) NULL,
    reserve_col12 nvarchar(200) NULL,
    reserve_col13 nvarchar(200) NULL,
    reserve_col14 nvarchar(200) NULL,
    reserve_col15 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    reserve_col6 nvarchar(200) NULL,
    reserve_col7 nvarchar(200) NULL,
    reserve_col8 nvarchar(200) NULL,
    reserve_col9 nvarchar(200) NULL,
    rev_txn_no int NULL,
    revision_no nvarchar(10) NULL,
    sales_rep nvarchar(50) NULL,
    ship_to nvarchar(400) NULL,
    shiptosame int NULL,
    status_id int NULL,
    tel nvarchar(100) NULL,
    txn_datetime datetime NULL
);
GO

CREATE TABLE sales_delivery_order_rev_rel_detail (
    batch_no nvarchar(100) NULL,
    company_id int NULL,
    expiry_date datetime NULL,
    idx int NULL,
    item_desc nvarchar(100) NULL,
    item_id int NULL,
    lot_no nvarchar(100) NULL,
    moredesc nvarchar(100) NULL,
    packing nvarchar(50) NULL,
    produce_date datetime NULL,
    qty float NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    rev_txn_no int NULL,
    serial_no nvarchar(50) NULL,
    uom nvarchar(100) NULL
);
GO

CREATE TABLE sales_invoice_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    invoice_no nvarchar(100) NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_invoice_rev_rel (
    bill_to nvarchar(400) NULL,
    c_ratio float NULL,
    company_id int NULL,
    contact nvarchar(100) NULL,
    creator_user nvarchar(100) NULL,
    currency nvarchar(100) NULL,
    cust_code nvarchar(100) NULL,
    cust_name nvarchar(100) NULL,
    cust_po_no nvarchar(100) NULL,
    delivery_charges float NULL,
    fax nvarchar(100) NULL,
    invoice_date datetime NULL,
    invoice_no_idx int NULL,
    less_deposit float NULL,
    modified_datetime datetime NULL,
    modified_user nvarchar(100) NULL,
    multiple_cust nvarchar(50) NULL,
    multiple_sono nvarchar(200) NULL,
    net_amount float NULL,
    pay_term nvarchar(50) NULL,
    payment_due_date datetime NULL,
    receive_amount float NULL,
    remark nvarchar(100) NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col10 nvarchar(200) NULL,
    reserve_col11 nvarchar(200) NULL,
    reserve_col12 nvarchar(200) NULL,
    reserve_col13 nvarchar(200) NULL,
    reserve_col14 nvarchar(200) NULL,
    reserve_col15 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    reserve_col6 nvarchar(200) NULL,
    reserve_col7 nvarchar(200) NULL,
    reserve_col8 nvarchar(200) NULL,
    reserve_col9 nvarchar(200) NULL,
    rev_txn_no int NULL,
    revision_no nvarchar(10) NULL,
    sales_rep nvarchar(50) NULL,
    ship_to nvarchar(400) NULL,
    shiptosame int NULL,
    status_id int NULL,
    tel nvarchar(100) NULL,
    txn_datetime datetime NULL,
    txn_tax_amount float NULL,
    txn_tax_scheme float NULL
);
GO

CREATE TABLE sales_invoice_rev_rel_detail (
    company_id int NULL,
    delivery_date datetime NULL,
    discount float NULL,
    from_curr int NULL,
    item_desc nvarchar(100) NULL,
    item_id int NULL,
    line_total float NULL,
    local_line_total float NULL,
    moredesc nvarchar(100) NULL,
    qty float NULL,
    ratio float NULL,
    reserve_col1 nvarchar(200) NULL,
    reserve_col2 nvarchar(200) NULL,
    reserve_col3 nvarchar(200) NULL,
    reserve_col4 nvarchar(200) NULL,
    reserve_col5 nvarchar(200) NULL,
    rev_txn_no int NULL,
    so_no nvarchar(100) NULL,
    so_rev_txn_no int NULL,
    tax_scheme int NULL,
    to_curr int NULL,
    unit_price float NULL,
    uom nvarchar(100) NULL
);
GO

CREATE TABLE sales_receive_pay_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_receive_pay_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_receive_pay_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_return_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_return_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_return_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_cash_master (
    idx int IDENTITY(1,1),
    company_id int NULL,
    latest_rev_no int NULL
);
GO

CREATE TABLE sales_cash_rev_rel (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_cash_rev_rel_detail (
    rev_txn_no int NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_to_packing (
    so_no nvarchar(50) NULL,
    to_txn_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_to_invoice (
    so_no nvarchar(50) NULL,
    to_txn_no nvarchar(50) NULL,
    company_id int NULL
);
GO

CREATE TABLE sales_to_deliver (
    so_no nvarchar(50) NULL,
    to_txn_no nvarchar(50) NULL,
    company_id int NULL
);
GO

-- A customer's statement: its invoices (latest revision), oldest first, with the running balance.
CREATE TABLE customer_statement (
    cust_code nvarchar(50) NULL,
    invoice_no nvarchar(50) NULL,
    invoice_date datetime NULL,
    amount float NULL,
    balance float NULL,
    company_id int NULL
);
GO

-- Rebuilds one customer's statement (the migration calls it for every customer after converting
-- the old sales documents).
CREATE PROCEDURE UpdateCustomerStatement
    @cust_code nvarchar(50)
AS
BEGIN
    DELETE FROM customer_statement WHERE cust_code = @cust_code;
    INSERT INTO customer_statement (cust_code, invoice_no, invoice_date, amount, balance, company_id)
    SELECT r.cust_code, m.invoice_no, r.invoice_date, r.net_amount,
           (SELECT SUM(r2.net_amount) FROM sales_invoice_master m2
                INNER JOIN sales_invoice_rev_rel r2 ON r2.rev_txn_no = m2.latest_rev_no
             WHERE r2.cust_code = r.cust_code AND r2.rev_txn_no <= r.rev_txn_no),
           r.company_id
    FROM sales_invoice_master m
        INNER JOIN sales_invoice_rev_rel r ON r.rev_txn_no = m.latest_rev_no
    WHERE r.cust_code = @cust_code;
END
GO
