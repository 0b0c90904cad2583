<?php
$server = "[[ %server% ]]";
$user = "[[ %user% ]]";
$password = "[[ %password% ]]";
$db_name_ac = "[[ %db_name_ac% ]]";
