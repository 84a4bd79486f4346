<?php
/* Settings of the generated application, filled in when the project is published. */
define('DEVELOPMENT_MODE', __developmentmode);
error_reporting(DEVELOPMENT_MODE ? E_ALL : 0);
ini_set('display_errors', DEVELOPMENT_MODE ? '1' : '0');
if ('__appdefaulttimezone' !== '') {
	date_default_timezone_set('__appdefaulttimezone');
}

define('SITE_NAME', '__sitename');
define('SITE_ADDR', ((empty($_SERVER['HTTPS']) || $_SERVER['HTTPS'] === 'off') ? 'http' : 'https') . '://'
	. (isset($_SERVER['HTTP_HOST']) ? $_SERVER['HTTP_HOST'] : 'localhost')
	. rtrim(str_replace('\\', '/', dirname($_SERVER['SCRIPT_NAME'])), '/') . '/');
define('DEFAULT_PAGE', '__defaultpage');
define('DEFAULT_LANGUAGE', '__defaultlanguage');
define('APP_ID', '__appid');
define('SITE_FAVICON', 'assets/images/__sitefavicon');
define('SITE_LOGO', 'assets/images/__sitelogo');
define('PAGE_ENCODING', '__pageenconding');
define('META_THEME_COLOR', '__themecolor');
define('META_AUTHOR', '__metaauthor');
define('META_DESCRIPTION', '__metadescription');
define('META_KEYWORDS', '__metakeywords');
define('META_VIEWPORT', '__metaviewport');
define('MAX_RECORD_COUNT', __maxrecordlimit);

define('DB_TYPE', '__dbtype');
define('DB_HOST', '__dbhost');
define('DB_PORT', '__dbport');
define('DB_NAME', '__dbname');
define('DB_USERNAME', '__dbuser');
define('DB_PASSWORD', '__dbpassword');
define('DB_CHARSET', '__dbcharset');

define('USE_SMTP', __usesmtp);
define('SMTP_HOST', '__smtphost');
define('SMTP_PORT', '__smtpport');
define('SMTP_USERNAME', '__smtpusername');
define('SMTP_PASSWORD', '__smtppassword');
define('DEFAULT_EMAIL_ACCOUNT_NAME', '__defaultemailaccountname');
define('DEFAULT_EMAIL', '__defaultemail');

__cloudinaryconfig
__userdefinedid
__userdefinedusername
__userdefinedrole
__userdefinedphoto
__userdefinedemail
