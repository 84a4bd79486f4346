<div class="container py-5">
	<div class="alert alert-danger">You are not allowed to open this page.</div>
	<a class="btn btn-secondary" href="<?php print_link('home'); ?>">Home</a>
</div>
