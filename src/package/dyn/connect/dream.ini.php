<?php
$server = "[[ %server% ]]";
$user = "[[ %user% ]]";
$password = "[[ %password% ]]";
$db_name_c = "[[ %db_name_c% ]]";
$db_name_b = "[[ %db_name_b% ]]";
$db_name_ac = "[[ %db_name_ac% ]]";
$fixed_account = "[[ %fixed_account% ]]";
$mail_subject = "[[ %mail_subject% ]]";
$mail_subject_restore = "[[ %mail_subject_restore% ]]";
$mail_text = "[[ %mail_text% ]]";
$mail_text_restore = "[[ %mail_text_restore% ]]";
$mail_sign = "[[ %mail_sign% ]]";
$from_adr = "[[ %from_adr% ]]";
$from_name = "[[ %from_name% ]]";
$static_path = "[[ %static_path% ]]";
