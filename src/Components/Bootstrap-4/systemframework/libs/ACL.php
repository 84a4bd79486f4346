<?php
/* Page access: $role_permissions holds '*' (every page open to every role) or the array role => array(page => array(actions));
   it is empty when the permissions are kept in the database. */
class ACL {
	public static $role_permissions = array(__rolepermissions);
	public static $user_role_field = '__userrolefield';
__classfunctions
}
