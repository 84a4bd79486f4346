<nav id="topbar" class="navbar navbar-expand fixed-top navbar-__navbartextcolor bg-__navbarbgvariant">
	<button id="sidebar-toggle" class="btn btn-sm btn-outline-secondary mr-2" type="button" aria-label="Menu">&#9776;</button>
	<a class="navbar-brand" href="<?php echo SITE_ADDR; ?>"><?php if (is_file(SITE_LOGO)) { ?><img class="site-logo mr-2" src="<?php echo SITE_ADDR . SITE_LOGO; ?>" alt="" height="30"><?php } ?><?php echo Html::escape(SITE_NAME); ?></a>
	<div class="ml-auto">
		__headernavbarnotlogin
		__menuincludestatementnavbartopright
	</div>
</nav>
<div id="sidebar" class="sidebar sidebar-__sidenavfixedpos __sidenavbarbgvariant navbar-__sidenavbartextcolor">
	__menuincludestatementnavbarsideleft
</div>
