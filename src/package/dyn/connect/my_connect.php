<?php
$server = "[[ %server% ]]";
$user = "[[ %user% ]]";
$password = "[[ %password% ]]";
$db_name_c = "[[ %db_name_c% ]]";
$db_name_b = "[[ %db_name_b% ]]";
