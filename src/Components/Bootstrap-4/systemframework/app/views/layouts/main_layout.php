<!DOCTYPE html>
<html__directionforarabic>
<head>
	<meta charset="<?php echo PAGE_ENCODING; ?>">
	<meta name="viewport" content="<?php echo META_VIEWPORT; ?>">
	<meta name="theme-color" content="<?php echo META_THEME_COLOR; ?>">
	<meta name="author" content="<?php echo Html::escape(META_AUTHOR); ?>">
	<meta name="description" content="<?php echo Html::escape(META_DESCRIPTION); ?>">
	<meta name="keywords" content="<?php echo Html::escape(META_KEYWORDS); ?>">
	<title><?php echo Html::escape(SITE_NAME); ?></title>
	<link rel="icon" href="<?php echo SITE_ADDR . SITE_FAVICON; ?>">
	__themecssinclude
	<link rel="stylesheet" href="<?php echo SITE_ADDR; ?>assets/css/__pagefontcss.css">
	__htmleditorplugincss
	__dateplugincss
	__smartwizardplugincss
	__rangesliderplugincss
	__selectizeplugincss
	__fileuploadplugincss
	__imagepreviewplugincss
	__editableplugincss
	__datatableplugincss
	<link rel="stylesheet" href="<?php echo SITE_ADDR; ?>assets/css/custom-style.css">
</head>
<body __pagebodyid>
	<header class="__navbarclass"><?php include 'app/views/partials/appheader.php'; ?></header>
	__submenuincludestatement
	<main id="main-content" class="container-fluid"><?php $this->render_body(); ?></main>
	__includepagefooter
	__themejsinclude
	__momentpluginjs
	__datepluginjs
	__datepluginlocalejs
	__htmleditorpluginjs
	__smartwizardpluginjs
	__rangesliderpluginjs
	__selectizepluginjs
	__fileuploadpluginjs
	__imagepreviewpluginjs
	__editablepluginjs
	__inputmaskpluginjs
	__infintescrollplugin
	__chartsplugin
	<script src="<?php echo SITE_ADDR; ?>assets/js/plugins-init.js"></script>
	<script src="<?php echo SITE_ADDR; ?>assets/js/page-scripts.js"></script>
</body>
</html>
